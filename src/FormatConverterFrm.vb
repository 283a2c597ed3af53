''' <summary>
''' Shows a command typed in the command format as hex, decimal and string.
''' </summary>
Public Class FormatConverterFrm

    Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        Dim bytes() As Byte = Drivers.GetInstance.MixList2Bytes(txtInput.Text, False)
        txtHex.Text = If(bytes Is Nothing, "", Globals.BytesVectorToHex(bytes))
        txtDecimal.Text = If(bytes Is Nothing, "", Globals.BytesVectorToDecimal(bytes))
        txtMix.Text = If(bytes Is Nothing, "", Globals.BytesVectorToMix(bytes))
    End Sub

End Class
