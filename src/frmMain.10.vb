' Builds the device front-panel editor on this form and runs the right-click menu on its buttons.
' Choosing a device type calls SetDeviceType, which resets the device model, rebuilds the
' special-macro tree and calls SetDeviceLayout. SetDeviceLayout generates the button controls and
' frame, then sizes, centres and scrolls the panel. Menu handlers map the right-clicked control to
' a button index with GetButtonIndexByControl and act on the device's buttons. The Opening handler
' enables swap, paste and test items from the current selection, the clipboard button, the device
' family and the connection state.
Imports MeldaVia.Globals
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Functionality"

#Region " Button Context Menu "

    Private Sub SwapButtonMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SwapButtonMenuItem.Click
        ' The right-clicked button is swapped with the device's currently selected button. The
        ' Opening handler enables this item only when the two indices may be swapped.
        Dim button2Index As Integer = Me.GetButtonIndexByControl(ContextMenuDeviceButton.SourceControl)
        Me.SwapButtons(RCDevice.GetInstance.GetCurrentButtonIndex, button2Index)
    End Sub

    Private Sub TestButtonToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TestButtonToolStripMenuItem.Click

        Dim currentDeviceDetail As DeviceDetail = Me.GetDeviceDetail
        If currentDeviceDetail Is Nothing Then Return

        ' The menu gives a visual index, and the device command needs the logical index. A result
        ' below zero from CommTestButton counts as a failure.
        Dim visualIndex As Integer = Me.GetButtonIndexByControl(ContextMenuDeviceButton.SourceControl)
        Dim logicalIndex As Integer = VisualToLogicalIndex(visualIndex)
        If CommSocket.GetInstance.CommTestButton(Nothing, logicalIndex) < 0 Then
            MsgBox("Test button error", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub ReadLabelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        Dim currentDeviceDetail As DeviceDetail = Me.GetDeviceDetail
        If currentDeviceDetail Is Nothing Then Return

        ' The visual index selects which on-screen label to set, and the logical index selects
        ' which device button to read.
        Dim visualIndex As Integer = Me.GetButtonIndexByControl(ContextMenuDeviceButton.SourceControl)
        Dim logicalIndex As Integer = VisualToLogicalIndex(visualIndex)

        Dim buttonLabel As String = RCDevice.GetInstance.ReadLabelFromButton(logicalIndex)

        If buttonLabel = "" Then

            Me.SetButtonLabel(visualIndex, buttonLabel)
            Me.ActivateDeviceButton(visualIndex)

        Else

            Me.SetButtonLabel(visualIndex, buttonLabel)
            Me.ActivateDeviceButton(visualIndex)

        End If

    End Sub

#End Region

    Private Sub SetDeviceDetail(ByRef pDeviceDetail As DeviceDetail)
        Me.currentDeviceDetail = pDeviceDetail
    End Sub

    Public Function GetDeviceDetail() As DeviceDetail
        ' Nothing here means no device detail has been set, and the handlers above return early in
        ' that case.
        Return Me.currentDeviceDetail
    End Function

#End Region

#Region "UI Functionality"

    Private Sub TestWindowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TestWindowToolStripMenuItem.Click
        _Test.Show()
    End Sub

    Private Sub TestWindow2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TestWindow2ToolStripMenuItem.Click
        _Test2.Show()
    End Sub

    Private Function GetButtonIndexByControl(ByVal c As Control) As Integer
        ' Only the dynamic-layout buttons carry a DeviceButtonGUI tag. Buttons from GenerateButton
        ' or GenerateSmallButton store an Integer tag, so they, and any other control, give -1.
        If TypeOf c Is Button AndAlso c.Tag IsNot Nothing AndAlso TypeOf c.Tag Is Globals.DeviceButtonGUI Then
            Return DirectCast(c.Tag, Globals.DeviceButtonGUI).Index
        End If
        Return -1
    End Function

#End Region

    Private Sub ContextMenuDeviceButton_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuDeviceButton.Opening
        Dim text As String = "Button " & Me.ContextMenuDeviceButton.SourceControl.Text

        Dim selectBI As Integer = RCDevice.GetInstance.GetCurrentButtonIndex
        Dim contextMenuBI As Integer = Me.GetButtonIndexByControl(Me.ContextMenuDeviceButton.SourceControl)

        ' Paste is offered only after a button has been copied into copiedButton.
        If copiedButton Is Nothing Then
            Me.PasteToolStripMenuItem.Enabled = False
        Else
            Me.PasteToolStripMenuItem.Enabled = True
        End If

        ' A current index of 0, or the right-clicked button itself, leaves nothing to swap with.
        ' contextMenuBI can also be -1 for an untagged control.
        If selectBI = 0 Or selectBI = contextMenuBI Then

            Me.SwapLabelMenuItem.Enabled = False
            Me.SwapButtonMenuItem.Enabled = False

        Else

            Dim index1 As Integer = selectBI
            Dim index2 As Integer = contextMenuBI
            Dim swapLabelEnabled As Boolean = True
            Dim swapButtonEnabled As Boolean = True

            If Me.currentConfig.deviceProps.Family = DeviceFamilies.RC84 Then
                ' RC84 allows a swap only within one group: 1–8, 9–12, or 13 and up. For example,
                ' 3 and 10 disable both items. 10 and 11 keep button swapping, but the next check
                ' turns off label swapping.
                If Not ((index1 <= 8 And index2 <= 8) Or _
                        ((index1 >= 9 And index1 <= 12) And (index2 >= 9 And index2 <= 12)) Or _
                        (index1 >= 13 And index2 >= 13)) Then
                    swapLabelEnabled = False
                    swapButtonEnabled = False
                End If
                ' Label swapping is limited to indices up to 8. The And/Or operators here are
                ' non-short-circuit, but every operand is a plain comparison.
                If index1 >= 9 Or index2 >= 9 Then
                    swapLabelEnabled = False
                End If
            ElseIf Me.currentConfig.deviceProps.Family = DeviceFamilies.VP23RC Then
                ' VP23RC has two groups, up to 8 and from 9, with the same 8-or-less limit for
                ' labels.
                If Not ((index1 <= 8 And index2 <= 8) Or _
                        (index1 >= 9 And index2 >= 9)) Then
                    swapLabelEnabled = False
                    swapButtonEnabled = False
                End If
                If index1 >= 9 Or index2 >= 9 Then
                    swapLabelEnabled = False
                End If
            End If

            Me.SwapLabelMenuItem.Enabled = swapLabelEnabled
            Me.SwapButtonMenuItem.Enabled = swapButtonEnabled

        End If

        ' Testing needs both a device detail and a communication method other than
        ' No_Communication, as checked by IsDeviceConnected.
        If Me.IsDeviceConnected Then
            Me.TestButtonToolStripMenuItem.Enabled = True
        Else
            Me.TestButtonToolStripMenuItem.Enabled = False
        End If

    End Sub

    Public Function IsDeviceConnected() As Boolean
        If Me.currentDeviceDetail Is Nothing Then
            Return False
        End If
        If CommSocket.GetInstance.connection._CommunicationMethod = CommunicationMethods.No_Communication Then
            Return False
        End If
        Return True
    End Function

    Private Sub ClearButtonLabelsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearButtonLabelsToolStripMenuItem.Click
        If MsgBox("This will clear all the button labels." & vbNewLine & "Are you sure?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim button As RCButton
            ' Labels are cleared on button indices 0 through 47. Indices that the device does not
            ' populate return Nothing and are skipped.
            For i = 0 To 47
                button = RCDevice.GetInstance.GetButton(CByte(i))
                If Not button Is Nothing Then
                    button.SetLabel("")
                End If
            Next
            'now update area
            txtButtonLabel.Clear()
            ' After the model labels are emptied, the on-screen labels and the buttons are redrawn
            ' from the model.
            RefreshButtonLabels()
            RefreshButtons()
        End If
    End Sub

    Private Sub RefreshButtonLabels()
        Dim button As RCButton
        Dim buttonLabel As String
        ' Device button i is shown by item i + 1 of deviceLabels. The loop covers only as many
        ' buttons as there are label controls.
        For i = 0 To Me.deviceLabels.Count - 1 Step 1
            button = RCDevice.GetInstance.GetButton(CByte(i))
            If Not button Is Nothing Then
                buttonLabel = button.GetLabel
                If buttonLabel = "" Then
                    Me.deviceLabels.Item(i + 1).Text = buttonLabel
                Else
                    Me.deviceLabels.Item(i + 1).Text = buttonLabel
                End If
            End If
        Next
    End Sub

    Private Sub ConnectToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ConnectToolStripMenuItem1.Click
        If ConnectDeviceDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.ConnectDevice(ConnectDeviceDlg.selectedCommunicationMethod, ConnectDeviceDlg.selectedIPAddress, ConnectDeviceDlg.selectedComPort)
        End If
    End Sub

    Private Sub DisconnectToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles DisconnectToolStripMenuItem1.Click
        Me.DisconnectDevice()
    End Sub

    Private Sub lblButtonName_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblButtonName.TextChanged

    End Sub

    Private Sub cmbxDeviceType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxDeviceType.SelectedIndexChanged

        ' SelectedIndex is -1 when nothing is selected, and then the current device type is kept.
        If Not Me.cmbxDeviceType.SelectedIndex = -1 Then
            Me.SetDeviceType(DirectCast(Me.cmbxDeviceType.SelectedItem, DeviceProperties))
        End If
    End Sub

#Region "Design Code"

    ''' <summary>
    ''' Maps a 1-based button index to a column (X) and row (Y) cell. VERTICAL_8 index 6: X = 5\4 =
    ''' 1, Y = 5 Mod 4 = 1. HORIZONTAL_24 index 15: X = (14\8)*4 + 14 Mod 4 = 6, Y = (14 Mod 8)\4 =
    ''' 1. Other layouts return (0,0).
    ''' </summary>
    Private Function GetTableButtonPosition(ByVal layout As DeviceLayouts, ByVal index As Integer) As Point
        Dim position As Point = Nothing
        If layout = DeviceLayouts.VERTICAL_8 Then
            position.X = (index - 1) \ 4
            position.Y = (index - 1) Mod 4
        ElseIf layout = DeviceLayouts.VERTICAL_6 Then
            position.X = (index - 1) \ 4
            position.Y = (index - 1) Mod 4
        ElseIf layout = DeviceLayouts.HORIZONTAL_8_REVERSE Then
            position.X = (index - 1) Mod 4
            position.Y = (index - 1) \ 4
        ElseIf layout = DeviceLayouts.HORIZONTAL_24 Then
            position.X = ((index - 1) \ 8) * 4 + (index - 1) Mod 4
            position.Y = ((index - 1) Mod 8) \ 4
        End If
        Return position
    End Function

    Private Sub SetDeviceLayout(ByVal properties As DeviceProperties)

        Dim layout As DeviceLayouts = properties.Layout

        ' The panel is hidden and every auto-size and auto-scroll flag is turned off while its
        ' controls are replaced, so that resizing happens once at the end.
        Me.DeactivateDeviceButton()

        Me.pnlDevice.Visible = False
        Me.pnlDevice.AutoSize = False
        Me.tblDevice.AutoSize = False
        Me.tblDeviceArea.AutoScroll = False
        Me.ResetTableDevice()

        'remove all controls
        RemoveAndDisposeControls(Me.tblDevice)
        ' These lists are refilled by the Generate functions, so they must be emptied along with
        ' the disposed controls, or stale controls would stay indexed.
        Me.deviceButtons.Clear()
        Me.deviceLabels.Clear()
        Me.deviceCheckRadioButtons.Clear()

        Dim tblLayoutRectangle As New TableLayoutPanel
        Dim tblLayout2 As New TableLayoutPanel

        If layout = DeviceLayouts.DYNAMIC Then
            'load dynamic layout
            'add controls

            Me.tblDevice.RowCount = 1
            Me.tblDevice.ColumnCount = 1

            Dim pnlGUI As New Panel
            Me.tblDevice.Controls.Add(pnlGUI)
            pnlGUI.AutoSize = True
            pnlGUI.AutoSizeMode = AutoSizeMode.GrowAndShrink

            For Each buttonGUI As Globals.DeviceButtonGUI In properties.GUI.Buttons
                Dim contextMenu As ContextMenuStrip = Me.ContextMenuDeviceButton
                ' On RC84, buttons with a GUI index above 12 get no context menu, so swap, test
                ' and paste cannot be reached for them.
                If Me.currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonGUI.Index > 12 Then contextMenu = Nothing
                Dim button As Button = Me.GenerateDeviceButton(buttonGUI, buttonGUI.Index, buttonGUI.Caption, buttonGUI.Font, buttonGUI.Dimensions.Width, buttonGUI.Dimensions.Height, buttonGUI.Position.X + properties.GUI.Margin.Left, buttonGUI.Position.Y + properties.GUI.Margin.Top, contextMenu)
                AddHandler button.Click, AddressOf Me.HandleButtonClick
                pnlGUI.Controls.Add(button)
                Me.deviceButtons.Add(button)
            Next

            If Me.currentConfig.deviceProps.Family = DeviceFamilies.RC84 Then
                'set groupiD + maxGroupCount
                Dim startingButtonIndex As Integer = 12
                ' Device buttons 12 through 24 (13 buttons) are limited to one command per macro
                ' and all put in group 1. Both loops skip indices the device leaves as Nothing.
                For i = 0 To 12
                    Dim btn As RCButton = RCDevice.GetInstance.GetButton(CByte(startingButtonIndex + i))
                    If Not btn Is Nothing Then
                        For Each macro As RCMacro In btn.GetMacros
                            macro.SetMaxCommandsCount(1)
                        Next
                    End If
                Next
                For i = 0 To 12
                    Dim otherButton As RCButton = RCDevice.GetInstance.GetButton(CByte(startingButtonIndex + i))
                    If Not otherButton Is Nothing Then
                        otherButton.SetGroupID(1)
                    End If
                Next
            End If

            'set dimensions of rectangle
            pnlGUI.AutoSize = False
            ' The GUI panel is fixed to the size in the device properties once the buttons are
            ' placed, so the frame strips below line up with its edges.
            pnlGUI.Width = properties.GUI.Dimensions.Width
            pnlGUI.Height = properties.GUI.Dimensions.Height

            Dim guiColor As Color = Color.FromArgb(80, 80, 80)
            Dim guiColorDark As Color = Color.FromArgb(64, 64, 64)
            Dim guiColorDarkDark As Color = Color.FromArgb(48, 48, 48)

            Dim x As Integer = 0
            Dim y As Integer = 0

            Dim guiWidth As Integer = properties.GUI.Dimensions.Width
            Dim guiHeight As Integer = properties.GUI.Dimensions.Height
            Dim areaWidth As Integer = properties.GUI.Dimensions.Width
            Dim areaHeight As Integer = properties.GUI.Dimensions.Height

            guiColor = Color.FromArgb(80, 80, 80)
            ' Shades are derived from the base grey: 80 × 0.75 gives 60 and 80 × 0.5 gives 40 in
            ' each channel.
            guiColorDark = Color.FromArgb(guiColor.R * 0.75, guiColor.G * 0.75, guiColor.B * 0.75)
            guiColorDarkDark = Color.FromArgb(guiColor.R * 0.5, guiColor.G * 0.5, guiColor.B * 0.5)

            ' Two 2-pixel borders are drawn. The darker one is inset by 2, and the darkest one
            ' sits on the edge. With width 400, the right inner strip starts at x = 396 and the
            ' outer one at x = 398.
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(x + 2, y + 2), New Size(areaWidth - 4, 2), guiColorDark))
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(x + 2, areaHeight - 4), New Size(areaWidth - 4, 2), guiColorDark))
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(x + 2, y + 2), New Size(2, areaHeight - 4), guiColorDark))
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(guiWidth - 4, y + 2), New Size(2, areaHeight - 4), guiColorDark))

            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(x + 0, y + 0), New Size(areaWidth, 2), guiColorDarkDark))
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(x + 0, areaHeight - 2), New Size(areaWidth, 2), guiColorDarkDark))
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(x + 0, y + 0), New Size(2, areaHeight), guiColorDarkDark))
            pnlGUI.Controls.Add(New CustomGUIRectangle(New Point(guiWidth - 2, y + 0), New Size(2, areaHeight), guiColorDarkDark))
            pnlGUI.BackColor = guiColor

            Me.pnlDevice.BackColor = Color.Transparent
            Me.pnlDevice.BorderStyle = BorderStyle.None

            ' The scroll area is chosen to contrast with the GUI colour. The base average is 80,
            ' which is not above 128, so the lighter 208 grey is used.
            If (guiColor.R + guiColor.G + guiColor.B) / 3 > 128 Then
                Me.pnlScrollDevice.BackColor = Color.FromArgb(80, 80, 80)
            Else
                Me.pnlScrollDevice.BackColor = Color.FromArgb(208, 208, 208)
            End If

        Else

            Me.tblDevice.RowCount = 1
            Me.tblDevice.ColumnCount = 1

            ' A layout other than DYNAMIC gets a single "?" placeholder label instead of buttons.
            Dim label As New Label
            label.Text = "?"
            label.Font = New Font(New FontFamily(System.Drawing.Text.GenericFontFamilies.Serif), 36, FontStyle.Bold)
            label.BorderStyle = BorderStyle.FixedSingle
            label.BackColor = Color.Orange
            label.AutoSize = True
            Me.tblDevice.Controls.Add(label)

        End If

        ' Labels and buttons are refreshed only after the new controls and lists exist, because
        ' both refreshes index into the rebuilt lists.
        Me.RefreshButtonLabels()

        Me.RefreshButtons()

        Me.RefreshPorts()

        Me.tblDevice.AutoSize = True
        Me.pnlDevice.AutoSize = True
        ' Auto-size is restored first so that GetPreferredSize reports the size of the new
        ' contents.
        Me.pnlDevice.Size = Me.pnlDevice.GetPreferredSize(Size.Empty)

        Me.tblDeviceArea.AutoScroll = True
        Me.hsbDevice.Enabled = False
        Me.hsbDevice.Minimum = 0
        Me.hsbDevice.Maximum = 0
        Me.hsbDevice.SmallChange = 0
        Me.hsbDevice.LargeChange = 0
        Me.hsbDevice.Value = 0

        ' Centres the panel on the point (150,150) with a floor of 3. Height 100 gives Top 100,
        ' while height 400 gives max(3, -50) = 3.
        Me.pnlDevice.Top = Math.Max(3, 150 - Me.pnlDevice.Height / 2)
        Me.pnlDevice.Left = Math.Max(3, 150 - Me.pnlDevice.Width / 2)

        If layout = DeviceLayouts.DYNAMIC Then

            Me.pnlScrollDevice.AutoScroll = False
            ' The dynamic layout recomputes Top without the floor of 3, so a 400-high panel gets
            ' Top -50.
            Me.pnlDevice.Top = 150 - Me.pnlDevice.Height / 2

            ' A controls area wider than 300 pins the panel at Left 0 and lets the horizontal bar
            ' scroll across its full width. Value starts at -Left, which is 0.
            If properties.GUI.ControlsArea.Width > 300 Then
                Me.pnlDevice.Left = 0
                Me.hsbDevice.Enabled = True
                Me.hsbDevice.Minimum = 0
                Me.hsbDevice.Maximum = Me.pnlDevice.Width
                Me.hsbDevice.SmallChange = 5
                Me.hsbDevice.LargeChange = 300
                Me.hsbDevice.Value = -Me.pnlDevice.Left
            Else
                Me.pnlDevice.Left = 150 - Me.pnlDevice.Width / 2
            End If

        Else

            'otherwise scroll
            Me.pnlScrollDevice.AutoScroll = True
            Me.pnlDevice.BackColor = Color.DimGray
            Me.pnlDevice.BorderStyle = BorderStyle.Fixed3D

        End If

        If Me.hsbDevice.Enabled Then
            Me.hsbDevice.Visible = True
        Else
            Me.hsbDevice.Visible = False
        End If

        Me.pnlDevice.Visible = True

    End Sub

    Private Sub BuildSpecialMacrosList()
        Me.treeSpecialMacros.Nodes.Clear()
        For Each macro As RCMacro In RCDevice.GetInstance.SpecialMacros
            ' DIGITAL_IN macros are listed only for the RC84 family. Every other macro type is
            ' always listed.
            If Not macro.Type = MacroTypes.DIGITAL_IN Or Me.currentConfig.deviceProps.Family = DeviceFamilies.RC84 Then
                Dim treeNode As New TreeNode(macro.ToString)
                treeNode.Tag = macro
                Me.treeSpecialMacros.Nodes.Add(treeNode)
            End If
        Next
        ' The selection handler is called directly with Nothing arguments, so dependent UI is
        ' updated for the rebuilt, unselected tree.
        Me.treeSpecialMacros_AfterSelect(Nothing, Nothing)
    End Sub

    Private Sub SetDeviceType(ByVal props As DeviceProperties)

        ' Without properties, RC8IR defaults are applied by calling this method again after a
        ' message.
        If props Is Nothing Then
            Dim defaultProps As New DeviceProperties(DeviceTypes.RC8IR)
            MsgBox("Setting default device type: " & defaultProps.Name, MsgBoxStyle.Information)
            Me.SetDeviceType(defaultProps)
            Exit Sub
        Else

            ' deviceProps must be set before the later steps, because BuildSpecialMacrosList and
            ' SetDeviceLayout read currentConfig.deviceProps.Family.
            Me.currentConfig.deviceProps = props
            Me.lblDeviceType.Text = props.Name
            RCDevice.GetInstance.ResetButtons()
            If Not props Is Nothing Then
                RCDevice.GetInstance.ResetDevice(props)
            End If
            'reset special macros for current device
            Me.BuildSpecialMacrosList()

            'generate layout for device
            Me.SetDeviceLayout(props)

            'connections
            Dim portMapIndex As Integer = Me.currentConfig.GetPortMapIndex("INNER_1")
            ' The INNER_1 port mapping, if it exists, is labelled "(self)" before the ports are
            ' refreshed a second time. SetDeviceLayout has already refreshed them once.
            If portMapIndex >= 0 Then Me.currentConfig.portMappings(portMapIndex).portDescription = "(self)"
            Me.RefreshPorts()

            Me.BuildButtonLightingPanel()

            Me.tabsDevice.SelectedTab = Me.tabDeviceFrontPanel
        End If

    End Sub

    ''' <summary>
    ''' Creates a flat, owner-painted button for the dynamic layout. The tag passed in is what
    ''' GetButtonIndexByControl later reads back. The hover handlers toggle AutoSizeMode, which the
    ''' Paint handler uses as a hover flag.
    ''' </summary>
    Private Function GenerateDeviceButton(ByVal tag As Object, ByVal index As Integer, ByVal text As String, ByVal font As Font, ByVal width As Integer, ByVal height As Integer, ByVal left As Integer, ByVal top As Integer, ByVal contextMenu As ContextMenuStrip) As Button
        Dim button As New Button
        button.Tag = tag
        button.Width = width
        button.Height = height
        button.BackColor = Color.FromName("ButtonFace")
        button.Font = font
        button.FlatStyle = FlatStyle.Flat
        button.FlatAppearance.BorderSize = 2
        button.BackColor = Color.FromArgb(240, 240, 240)
        button.Anchor = AnchorStyles.Left Or AnchorStyles.Top
        button.Left = left
        button.Top = top
        button.ContextMenuStrip = contextMenu
        button.TabStop = False
        button.AutoSizeMode = AutoSizeMode.GrowAndShrink
        AddHandler button.Paint, AddressOf Me.HandleButtonPaint
        AddHandler button.MouseEnter, AddressOf Me.HandleButtonMouseEnter
        AddHandler button.MouseLeave, AddressOf Me.HandleButtonMouseLeave

        Dim label As New Globals.LabelForButton
        ' The label has to be added to the button before it is sized, because its width and height
        ' are read from label.Parent.
        button.Controls.Clear()
        button.Controls.Add(label)
        label.TextAlign = ContentAlignment.MiddleCenter
        label.AutoSize = False
        label.Width = label.Parent.Width
        ' The label is 20 pixels taller than the button and moved up 10, so it stays centred over
        ' the button. It is disabled and has a transparent background.
        label.Height = label.Parent.Height + 20
        label.Left = 0
        label.Top = -10
        label.Enabled = False
        label.BackColor = Color.Transparent
        label.ForeColor = Color.Black
        If Not String.IsNullOrEmpty(text) Then label.Text = text
        label.Font = font

        Return button
    End Function

    Public Sub HandleButtonMouseEnter(sender As Object, e As EventArgs)
        'called to RE-CALCULATE current colors
        Dim button As Button = DirectCast(sender, Button)
        ' AutoSizeMode is used only as a hover marker here. GrowOnly tells HandleButtonPaint to
        ' use the hover gradient, and MouseLeave restores GrowAndShrink.
        button.AutoSizeMode = AutoSizeMode.GrowOnly
    End Sub

    Public Sub HandleButtonMouseLeave(sender As Object, e As EventArgs)
        Dim button As Button = DirectCast(sender, Button)
        button.AutoSizeMode = AutoSizeMode.GrowAndShrink
    End Sub

    Public Sub HandleButtonPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim cornerSize As Integer = 3
        ' sender is used through late binding here, so this relies on it being a control that has
        ' ClientRectangle and BackColor.
        Dim clientRectangle As Rectangle = sender.ClientRectangle
        clientRectangle.X += cornerSize
        clientRectangle.Y += cornerSize
        clientRectangle.Width -= cornerSize * 2
        clientRectangle.Height -= cornerSize * 2

        Dim button As Button = DirectCast(sender, Button)
        Dim brightnessIncrease As Integer
        Dim brightnessDecrease As Integer

        ' The hover state gives offsets of +50 and -50, and the normal state gives +100 and 0.
        ' Both are applied to the button's BackColor through GetColorRelativeABS.
        If button.AutoSizeMode = AutoSizeMode.GrowOnly Then
            'lessen colors when inc AutoSize of button
            brightnessIncrease = 50
            brightnessDecrease = -50
        Else
            brightnessIncrease = 100
            brightnessDecrease = 0
        End If

        Dim firstColor As Color = GetColorRelativeABS(sender.backcolor, brightnessIncrease)
        Dim secondColor As Color = GetColorRelativeABS(sender.backcolor, brightnessDecrease)

        ' The brush covers the whole client area at a 30-degree angle. Only the rectangle inset by
        ' 3 pixels on each side is filled, which leaves the flat border visible.
        Using lgb As LinearGradientBrush = New LinearGradientBrush(DirectCast(sender, Button).ClientRectangle, firstColor, secondColor, 30.0F)
            e.Graphics.FillRectangle(lgb, clientRectangle)
        End Using
    End Sub

    Private Function GenerateButton(ByVal visualIndex As Integer) As Button
        Dim button As New Button
        button.BackColor = Color.FromName("ButtonFace")
        button.Height = 30
        button.Width = 30
        button.Anchor = AnchorStyles.None
        ' The Tag holds the visual index as an Integer, not a DeviceButtonGUI, so
        ' GetButtonIndexByControl returns -1 for this button.
        button.Tag = visualIndex
        button.Text = visualIndex
        button.ContextMenuStrip = Me.ContextMenuDeviceButton
        Me.deviceButtons.Add(button)
        Return button
    End Function

    Private Function GenerateSmallButton(ByVal visualIndex As Integer) As Button
        Dim button As New Button
        button.BackColor = Color.FromName("ButtonFace")
        button.Height = 25
        button.Width = 25
        button.Anchor = AnchorStyles.None
        button.Tag = visualIndex
        button.Text = visualIndex
        ' Like GenerateButton, but 25 pixels square, with a 6.5-point font, a 5-pixel margin and
        ' no context menu.
        button.Font = New Font(button.Font.FontFamily, 6.5)
        button.Margin = New Padding(5)
        Me.deviceButtons.Add(button)
        Return button
    End Function

    ''' <summary>
    ''' Creates a button-looking radio button and adds it to deviceCheckRadioButtons, not
    ''' deviceButtons.
    ''' </summary>
    Private Function GenerateCheckRadioButton(ByVal visualIndex As Integer) As RadioButton
        Dim button As New RadioButton
        button.Appearance = Windows.Forms.Appearance.Button
        button.BackColor = Color.FromName("ButtonFace")
        button.Height = 25
        button.Width = 25
        button.Anchor = AnchorStyles.None
        button.Tag = visualIndex
        button.Text = visualIndex
        button.TextAlign = Drawing.ContentAlignment.MiddleCenter
        button.Font = New Font(button.Font.FontFamily, 6.5)
        button.Margin = New Padding(5)
        Me.deviceCheckRadioButtons.Add(button)
        Return button
    End Function

    ''' <summary>
    ''' The 40×14 label is wrapped in two nested labels, each 2 pixels larger with the child placed
    ''' at (1,1). This gives 1-pixel grey frames and a 44×18 outer control.
    ''' </summary>
    Private Function GenerateLabel(ByVal index As Integer) As Label
        Dim label As New Label
        label.ForeColor = Color.White
        label.AutoSize = False
        label.Height = 14
        label.Width = 40
        label.TextAlign = Drawing.ContentAlignment.TopCenter
        label.Font = New Font(FontFamily.GenericSansSerif, 7, FontStyle.Regular)
        label.Anchor = AnchorStyles.Top
        label.Tag = index
        label.Text = index
        label.BackColor = Color.FromArgb(144, 144, 144)
        AddHandler label.Click, AddressOf Me.HandleLabelClick
        AddHandler label.MouseEnter, AddressOf Me.HandleLabelEnter
        AddHandler label.MouseLeave, AddressOf Me.HandleLabelLeave
        Dim parentPanel As New Label
        label.Top = 1
        label.Left = 1
        label.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        parentPanel.Controls.Add(label)
        parentPanel.BackColor = Color.FromArgb(131, 131, 131)
        parentPanel.Height = label.Height + 2
        parentPanel.Width = label.Width + 2
        Dim grandParentPanel As New Label
        parentPanel.Top = 1
        parentPanel.Left = 1
        parentPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        grandParentPanel.Controls.Add(parentPanel)
        grandParentPanel.BackColor = Color.FromArgb(118, 118, 118)
        grandParentPanel.Height = parentPanel.Height + 2
        grandParentPanel.Width = parentPanel.Width + 2
        ' The inner label is the one stored in deviceLabels and updated later, while the outer
        ' frame label is what gets returned for placement.
        Me.deviceLabels.Add(label)
        Return grandParentPanel
    End Function

#End Region

End Class
