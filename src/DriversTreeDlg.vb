' A modal picker that builds a vendor, device, revision and command tree from the Drivers
' singleton and returns the picked path as a DriverTreeNode. Callers use the ShowDialog overload,
' which stores the filters that Load then reads to build the tree and preselect the default
' driver. Each selection rebuilds _selectedDriver from the node's path and enables OK only at or
' below the minimum level. Cancel clears the selection, and toggling the latest-revision box
' rebuilds the tree and tries to reselect the current driver.
Imports System.Windows.Forms

Public Class DriversTreeDlg

    ''' <summary>
    ''' Values equal TreeNode.Level because the "Drivers" root sits at level 0, so AfterSelect
    ''' compares Level against them directly.
    ''' </summary>
    Public Enum DriverLevels
        LEVEL_ROOT = 0
        LEVEL_VENDOR = 1
        LEVEL_DEVICE = 2
        LEVEL_REVISION = 3
    End Enum

    Private _defaultDriver As Globals.DriverTreeNode
    Private _selectedDriver As Globals.DriverTreeNode
    Private _doShowCommands As Boolean
    ''' <summary>
    ''' Any selected node whose Level is below this keeps OK disabled.
    ''' </summary>
    Private _minSelectableLevel As DriverLevels
    Private _showIRNodes As Boolean
    Private _showSerialNodes As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cleared so that GetSelectedDriver returns Nothing after a cancel.
        _selectedDriver = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Read after the dialog closes; it is Nothing after Cancel or when the root node was the last
    ''' one selected.
    ''' </summary>
    Public Function GetSelectedDriver() As Globals.DriverTreeNode
        Return _selectedDriver
    End Function

    Private Sub DriversTreeDlg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        treeDrivers.Focus()
    End Sub

    Private Sub DriversTreeDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _selectedDriver = Nothing
        RefreshDriversTree(True)
        ' With a Nothing default, FocusOnDriver leaves no node selected.
        FocusOnDriver(_defaultDriver)

        ' Nodes(0) exists here because RefreshDriversTree adds the root node even when no vendor
        ' passes the filter.
        If (treeDrivers.Nodes.Item(0).IsExpanded = False) Then
            treeDrivers.Nodes.Item(0).Expand()
        End If
    End Sub

    ''' <summary>
    ''' These fields must be set before MyBase.ShowDialog, because the Load handler reads them while
    ''' building the tree.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal defaultDriver As Globals.DriverTreeNode, ByVal doShowCommands As Boolean, ByVal minSelectableLevel As DriverLevels, ByVal showIRNodes As Boolean, ByVal showSerialNodes As Boolean) As DialogResult
        _defaultDriver = defaultDriver
        _doShowCommands = doShowCommands
        _minSelectableLevel = minSelectableLevel
        _showIRNodes = showIRNodes
        _showSerialNodes = showSerialNodes
        Return MyBase.ShowDialog()
    End Function

    Private Sub chkLatestRevision_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLatestRevision.CheckedChanged
        RefreshDriversTree(True)
    End Sub

    ''' <summary>
    ''' withRetrace makes the rebuild reselect the driver that was selected before the tree was
    ''' cleared.
    ''' </summary>
    Private Sub RefreshDriversTree(ByVal withRetrace As Boolean)

        ' save current selection
        Dim driver As Globals.DriverTreeNode = _selectedDriver

        ' build the driver's tree
        treeDrivers.Nodes.Clear()
        ' Each array grows by one slot for each accepted item, and the new node is stored in its
        ' last slot.
        Dim nodesByVendor() As TreeNode = New TreeNode() {}
        Dim nodesByDevice() As TreeNode = New TreeNode() {}
        Dim nodesByRevision() As TreeNode = New TreeNode() {}
        Dim nodesByCommand() As TreeNode = New TreeNode() {}
        For Each curVendor As Globals.Vendor In Drivers.GetInstance().GetVendors()
            If curVendor.HasCommandsOfType(_showIRNodes, _showSerialNodes) = False Then Continue For
            ' Growing with bounds 0 To Length adds one slot; for example, a length of 2 becomes
            ' bounds 0..2, which is length 3, and the vendor node goes into index 2.
            ReDim Preserve nodesByVendor(0 To nodesByVendor.Length)
            ' ReDim to -1 makes an empty array, so one vendor's device nodes are never carried
            ' into the next vendor.
            ReDim nodesByDevice(-1)
            For Each curDevice As Globals.Device In curVendor.GetDevices()
                If curDevice.HasCommandsOfType(_showIRNodes, _showSerialNodes) = False Then Continue For
                ReDim Preserve nodesByDevice(0 To nodesByDevice.Length)
                ReDim nodesByRevision(-1)
                ReDim nodesByCommand(-1)
                Dim revisionList As List(Of Globals.Revision)
                If chkLatestRevision.Checked Then
                    ' add the latest revision only
                    revisionList = New List(Of Globals.Revision)
                    ' Takes the last element of GetRevisions as the latest revision.
                    revisionList.Add(curDevice.GetRevisions().Item(curDevice.GetRevisions.Count - 1))
                Else
                    ' iterate all revisions
                    revisionList = curDevice.GetRevisions()
                End If
                For Each curRevision As Globals.Revision In revisionList
                    If curRevision.HasCommandsOfType(_showIRNodes, _showSerialNodes) = False Then Continue For
                    ReDim Preserve nodesByRevision(0 To nodesByRevision.Length)
                    ' Reset for each revision, so after the loop nodesByCommand holds only the
                    ' last accepted revision's commands; in latest-revision mode that is the
                    ' single revision, whose commands hang directly under the device.
                    ReDim nodesByCommand(-1)
                    If _doShowCommands Then
                        For Each curCommand As Command In curRevision.GetCommands()
                            ' A command is kept if it is IR and IR is shown, or if it is not IR
                            ' and serial is shown.
                            If (_showIRNodes And curCommand.GetIR()) Or (_showSerialNodes And (curCommand.GetIR() = False)) Then
                                ReDim Preserve nodesByCommand(0 To nodesByCommand.Length)
                                Dim commandNode As TreeNode = New TreeNode(curCommand.GetName())
                                ' The upper-cased Name is the key that Nodes.Find uses in
                                ' FocusOnDriver.
                                commandNode.Name = curCommand.GetName().ToUpper
                                commandNode.Tag = curCommand
                                nodesByCommand(nodesByCommand.Length - 1) = commandNode
                            End If
                        Next
                    End If
                    ' In latest-revision mode no revision nodes are made, so the tree is vendor,
                    ' device, command and level-3 nodes are commands.
                    If chkLatestRevision.Checked = False Then
                        ' add a node for the revision including a list of commands
                        Dim node As TreeNode = New TreeNode(CStr(curRevision.GetName()), nodesByCommand)
                        node.Name = curRevision.GetName.ToString.ToUpper
                        node.Tag = curRevision
                        nodesByRevision(nodesByRevision.Length - 1) = node
                    End If
                Next
                Dim recursiveNode As TreeNode
                If chkLatestRevision.Checked Then
                    ' add a node for the device including a list of commands
                    recursiveNode = New TreeNode(CStr(curDevice.GetName()), nodesByCommand)
                Else
                    ' add a node for the device including a list of revisions
                    recursiveNode = New TreeNode(CStr(curDevice.GetName()), nodesByRevision)
                End If
                recursiveNode.Name = curDevice.GetName.ToString.ToUpper
                recursiveNode.Tag = curDevice
                nodesByDevice(nodesByDevice.Length - 1) = recursiveNode
            Next
            ' add a node for the vendor including a list of devices
            Dim node1 As TreeNode = New TreeNode(CStr(curVendor.GetName()), nodesByDevice)
            node1.Name = curVendor.GetName.ToString.ToUpper
            node1.Tag = curVendor
            nodesByVendor(nodesByVendor.Length - 1) = node1
        Next
        ' Every node, the root included, gets a Tag, so AfterExpand can call GetType on any
        ' expanded node's Tag.
        Dim mainNode As TreeNode = New TreeNode("Drivers", nodesByVendor)
        mainNode.Tag = "Drivers"

        treeDrivers.Nodes.Add(mainNode)

        ' scroll back to the original selection
        If (withRetrace) Then
            ' Uses the selection saved before Nodes.Clear, not the current field.
            FocusOnDriver(driver)
        End If

    End Sub

    ''' <summary>
    ''' Descends one level per name, moving only on a single match. If a name does not match, the
    ''' node stays at the deepest matched ancestor, and the later names are then searched among that
    ''' ancestor's children.
    ''' </summary>
    Private Sub FocusOnDriver(ByVal d As Globals.DriverTreeNode)
        Dim nodesByName() As TreeNode
        Dim node As TreeNode = Nothing

        If (d IsNot Nothing) Then
            node = treeDrivers.Nodes(0)
        End If
        If (node IsNot Nothing) Then
            nodesByName = node.Nodes.Find(d.strVendor, False)
            If ((nodesByName IsNot Nothing) AndAlso (nodesByName.Length = 1)) Then
                node = nodesByName(0)
            End If
        End If
        If (node IsNot Nothing) Then
            nodesByName = node.Nodes.Find(d.strDevice, False)
            If ((nodesByName IsNot Nothing) AndAlso (nodesByName.Length = 1)) Then
                node = nodesByName(0)
            End If
        End If
        If (node IsNot Nothing) Then
            nodesByName = node.Nodes.Find(d.strRevision, False)
            If ((nodesByName IsNot Nothing) AndAlso (nodesByName.Length = 1)) Then
                node = nodesByName(0)
            End If
        End If

        If (node IsNot Nothing) Then
            node.EnsureVisible()
        End If

        ' When d is Nothing, node is Nothing and the tree selection is cleared.
        treeDrivers.SelectedNode = node
        treeDrivers.Focus()
    End Sub

    Private Sub treeDrivers_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeDrivers.AfterExpand
        ' Only device nodes get the auto-expand; other nodes carry a Vendor, Revision, Command or
        ' string Tag.
        If (e.Node.Tag.[GetType]().Equals(GetType(Globals.Device))) Then
            If (Not chkLatestRevision.Checked) Then
                ' if there is only one child revision node
                If (e.Node.Nodes.Count = 1) Then
                    ' expand it (i.e. get the balls rolling...)
                    e.Node.Nodes(0).Expand()
                End If
            End If
        End If
    End Sub

    Private Sub treeDrivers_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeDrivers.AfterSelect
        Dim selectedNode As TreeNode = treeDrivers.SelectedNode
        Dim minLevelReached As Boolean = False
        If selectedNode IsNot Nothing Then
            If selectedNode.Level = DriverLevels.LEVEL_VENDOR Then
                ' Drops everything up to the first backslash; for example, "Drivers\VendorA"
                ' becomes "VendorA".
                _selectedDriver = New Globals.DriverTreeNode(selectedNode.FullPath.Substring(selectedNode.FullPath.IndexOf("\") + 1))
            ElseIf selectedNode.Level = DriverLevels.LEVEL_DEVICE Then
                ' For example, "Drivers\VendorA\Dev1" becomes "VendorA\Dev1", and the revision is
                ' then filled in from the latest revision when one exists.
                _selectedDriver = New Globals.DriverTreeNode(selectedNode.FullPath.Substring(selectedNode.FullPath.IndexOf("\") + 1))
                Dim d As Globals.Revision = _selectedDriver.GetLatestRevision()
                If d IsNot Nothing Then
                    _selectedDriver.strRevision = CStr(d.GetName)
                End If
            ElseIf selectedNode.Level >= DriverLevels.LEVEL_REVISION Then
                ' A command node below a revision gives that revision: DriverTreeNode takes three parts.
                _selectedDriver = New Globals.DriverTreeNode(selectedNode.FullPath.Substring(selectedNode.FullPath.IndexOf("\") + 1))
            Else
                ' Only the root node reaches this branch.
                _selectedDriver = Nothing
            End If
            ' For example, with LEVEL_DEVICE as the minimum, a vendor node at level 1 leaves OK
            ' disabled while a device node at level 2 enables it.
            If selectedNode.Level >= _minSelectableLevel Then
                minLevelReached = True
            End If
        End If
        OK_Button.Enabled = minLevelReached
    End Sub

End Class
