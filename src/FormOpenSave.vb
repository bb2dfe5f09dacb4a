' A file picker form that browses every drive as a lazily loaded tree and hands back a full path
' for opening or saving. Each folder node gets one blank placeholder child so it shows an
' expander, and BeforeExpand swaps that placeholder for the real contents via NodeFill. Selecting
' a node copies its folder and name into LB_Dir, LB_File and TX_File, and the open and save
' routines join these into _FileName before setting DialogResult to OK. _OperatingMode and
' _Extension are read during Form_Load, so they must be set before the form loads.
Imports System.IO
Public Class FormOpenSave
#Region "DECLARATIONS"
#Region "Usable Declarations"
    Public Enum OperatingModes
        ModeOpen = 0
        ModeSave = 1
    End Enum
    Public Property _OperatingMode() As OperatingModes
        Get
            Return __OperatingMode
        End Get
        Set(ByVal Value As OperatingModes)
            __OperatingMode = Value
        End Set
    End Property
    Private __OperatingMode As OperatingModes = OperatingModes.ModeOpen
    Public ReadOnly Property _FileName() As String
        Get
            Return __FileName
        End Get
    End Property
    Private __FileName As String = ""
    Public Property _Extension() As String
        Get
            Return __Extension
        End Get
        Set(ByVal Value As String)
            __Extension = Value
        End Set
    End Property
    Private __Extension As String = "res"

#End Region
#Region " INTERNAL DECLARATIONS "

#Region "private Constants"
    ''' <summary>
    ''' Node Tag states: NodeContracted means the children are not loaded yet (only the
    ''' placeholder), NodeExpanded means they are loaded, and NodeFile marks a file leaf.
    ''' </summary>
    Private Const NodeContracted As Integer = 1
    Private Const NodeExpanded As Integer = 2
    Private Const NodeFile As Integer = 3
#End Region

    Private TreeImages As ImageList
    Private Class NodeSorter
        Implements IComparer
        Public Function Compare( _
            ByVal x As Object, _
            ByVal y As Object) As Integer _
            Implements IComparer.Compare

            Dim tx As TreeNode = CType(x, TreeNode)
            Dim ty As TreeNode = CType(y, TreeNode)
            ' Names carry an "A" prefix for folders and drives and a "B" prefix for files, so
            ' folders sort ahead of files. For example, folder "zeta" (key "Azeta") comes before
            ' file "alpha.res" (key "Balpha.res").
            Return String.Compare(tx.Name, ty.Name)
        End Function
    End Class

#End Region
#End Region

    '*********************************************************************************
    '* Name        : NodeFill Sub
    '* Scope       : Private
    '* Arguments   : [in]  dirnode: node to be filled 
    '* Return      : Nothing
    '* Process     : Fill  a node with directories e files
    '*********************************************************************************
    Private Sub NodeFill(ByVal dirnode As TreeNode)
        Dim dynadir As System.IO.DirectoryInfo = Nothing
        ' FullPath joins node texts with "\", and drive nodes hold text such as "C:". The trailing
        ' "\" turns "C:" into the drive root "C:\" rather than the current folder on that drive.
        dynadir = New DirectoryInfo(dirnode.FullPath & "\")

        Dim dirinf As DirectoryInfo
        Dim dinode As TreeNode
        Dim foundFile As FileInfo
        Dim fileinf As FileInfo
        Dim filenode As TreeNode
        Try

            For Each dirinf In dynadir.GetDirectories
                dinode = New TreeNode
                dinode.Text = dirinf.Name
                dinode.Name = "A" & dirinf.Name
                ' Image indexes follow the order of Form_Load: 0 is a closed folder, 1 is an open
                ' folder and 2 is a file.
                dinode.ImageIndex = 0
                dinode.SelectedImageIndex = 0
                dinode.Tag = NodeContracted
                ' The blank child only makes the node expandable. OnBeforeExpand clears it before
                ' loading the real contents.
                dinode.Nodes.Add("")
                dirnode.Nodes.Add(dinode)
            Next
            fileinf = New FileInfo(dirnode.FullPath)
            ' Only files whose extension matches _Extension are listed, for example "*.res".
            For Each foundFile In dynadir.GetFiles("*." & _Extension)
                filenode = New TreeNode
                filenode.Text = foundFile.Name
                filenode.Name = "B" & foundFile.Name
                filenode.ImageIndex = 2
                filenode.SelectedImageIndex = 2
                filenode.Tag = NodeFile
                dirnode.Nodes.Add(filenode)

            Next
        Catch ex As Exception
        End Try

    End Sub

    '********************************************************************************
    '* Name        : NewDirectoryNode Sub
    '* Scope       : Private
    '* Arguments   : None
    '* Return      : Nothing
    '* Pre-requisite: A node has to e selected by User
    '* Process     : Insert a node in the tree
    '********************************************************************************
    Private Sub NewDirectoryNode()
        My.Computer.FileSystem.CreateDirectory(LB_Dir.Text & "\New Directory")

        ' Children are cleared and reloaded from disk so the new folder appears. LB_Dir shows the
        ' selected folder, or the parent folder of a selected file, which is then selected.
        Dim dirnode As TreeNode = TreeFiles.SelectedNode
        If dirnode.Tag = NodeFile Then dirnode = dirnode.Parent
        TreeFiles.SelectedNode = dirnode
        ' The node is reset to contracted and refilled, so the new folder appears. The next expand
        ' will clear and reload it again because the Tag stays NodeContracted.
        dirnode.Nodes.Clear()
        With dirnode
            .Tag = NodeContracted
            NodeFill(dirnode)
        End With

    End Sub

    '********************************************************************************
    '* Name        : Form_load Sub
    '* Scope       : Private
    '* Arguments   : [in]  Sender: sending event
    '*               [in]  e: event descriptor
    '* Return      : Nothing
    '* Pre-requisite: Drive can be empty
    '* Process     : Set up the initial situation
    '********************************************************************************
    Private Sub Form_Load(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load

        TreeImages = New ImageList

        TreeImages.Images.Add(My.Resources.FolderClosed)
        TreeImages.Images.Add(My.Resources.FolderOpen)
        TreeImages.Images.Add(My.Resources.FormData)
        TreeFiles.ImageList = TreeImages
        ' The sorter is set before nodes are added, and Sort at the end reorders all roots and
        ' their loaded children by the prefixed Name.
        TreeFiles.TreeViewNodeSorter = New NodeSorter
        TreeFiles.Nodes.Clear()
        For Each drinf In System.IO.DriveInfo.GetDrives
            Dim destnode As New TreeNode
            ' "C:\" becomes "C:" so that FullPath of child nodes comes out as "C:\folder" without
            ' a doubled separator.
            destnode.Text = Mid(drinf.Name, 1, drinf.Name.Length - 1)
            destnode.Name = "A" & drinf.Name
            destnode.ImageIndex = 0
            destnode.SelectedImageIndex = 0
            destnode.Tag = NodeContracted
            TreeFiles.Nodes.Add(destnode)
            ' Each drive is filled one level deep at load. A drive that cannot be read, such as an
            ' empty drive, raises an exception that NodeFill swallows, leaving the node empty.
            NodeFill(destnode)
            If drinf.Name = "C:\" Then
                ' Expanding raises BeforeExpand, which reloads C: and switches it to the
                ' open-folder image.
                destnode.Expand()
            End If
        Next
        TreeFiles.Sort()
        With TX_File
            ' The text box and the label share one position, and the mode decides which of them is
            ' visible.
            .Location = New Point(70, 365)
        End With
        LB_File.Location = New Point(70, 365)
        If __OperatingMode = OperatingModes.ModeOpen Then
            BT_NewDirectory.Visible = False
            BT_Open.Visible = True
            BT_Save.Visible = False
            ' Open stays disabled until OnAfterSelect sees a file node.
            BT_Open.Enabled = False
            CM_Insert.Visible = False
            CM_Rename.Visible = True
            TX_File.Visible = False
            LB_File.Visible = True
        Else
            BT_NewDirectory.Visible = True
            BT_Open.Visible = False
            BT_Save.Visible = True
            CM_Insert.Visible = True
            CM_Rename.Visible = True
            TX_File.Visible = True
            LB_File.Visible = False

        End If
        ' The result is cleared so that a form closed without confirming reports an empty file
        ' name.
        __FileName = ""


    End Sub
    Private Sub Form_Disposed(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles MyBase.Disposed

        TreeImages.Dispose()

    End Sub

    '********************************************************************************
    '* Name        : FormReturnOpen Sub
    '* Scope       : Private
    '* Arguments   : none 
    '* Return      : DialogResult=dialog.ok
    '* Pre-requisite: File not existing
    '* Process     : close the form
    '********************************************************************************
    Private Sub FormReturnOpen()

        'save the response
        __FileName = LB_Dir.Text & "\" & LB_File.Text
        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK to
        ' the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
    '********************************************************************************
    '* Name        : FormReturnSave Sub
    '* Scope       : Private
    '* Arguments   : none 
    '* Return      : DialogResult=dialog.ok
    '* Pre-requisite: File not existing
    '* Process     : close the form
    '********************************************************************************
    Private Sub FormReturnSave()
        Dim filePath As String
        ' Trimming happens before the empty check, so a name of only spaces is rejected.
        TX_File.Text = Trim(TX_File.Text)
        If TX_File.Text = "" Then
            General.MsgError("Name of File is empty!")
            Return
        End If
        Dim invalidChars As String = "\/:*?""<>|"
        ' Each reserved path character is searched for in the name, and the first one found clears
        ' the box and aborts.
        For Each thischar In invalidChars
            If InStr(TX_File.Text, CStr(thischar)) > 0 Then
                General.MsgError("File name contains invalid characters")
                TX_File.Text = ""
                Return
            End If
        Next
        filePath = LB_Dir.Text & "\" & Me.TX_File.Text
        ' The whole path is split on dots, so only the text after the last dot counts. For
        ' example, "report" becomes "report.res", "report.res" is kept as is, and "report.txt"
        ' becomes "report.txt.res".
        Dim partstr() As String = Split(filePath, ".")
        If partstr.Length = 1 Then
            filePath = filePath & "." & _Extension
        Else
            If partstr(partstr.Length - 1) <> _Extension Then
                filePath = filePath & "." & _Extension
            End If
        End If
        ' Overwriting an existing file needs the user's consent. Refusing leaves the form open.
        If File.Exists(filePath) Then
            If Not (General.MsgYesNo("File: " & filePath & " already exists: overwrite it?")) Then
                Return
            End If
        End If

        __FileName = filePath
        ' The name is stored as typed, without any extension appended above.
        General.SelectedFileName = Me.TX_File.Text
        General.SelectedDir = LB_Dir.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    '********************************************************************************
    '* Name        : OnBeforeExpand Sub
    '* Scope       : Private
    '* Arguments   : [in]  Sender: object 
    '*               [In]  e: parameters for event
    '* Return      : Nothing
    '* Pre-requisite: None
    '* Process     : insert node in tree
    '********************************************************************************
    Private Sub OnBeforeExpand(ByVal Sender As Object, _
         ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeFiles.BeforeExpand

        ' Only unloaded folders are refilled. Already loaded ones keep their children, which are
        ' cached until NewDirectoryNode reloads them.
        If e.Node.Tag = NodeContracted Then

            e.Node.Nodes.Clear()

            NodeFill(e.Node)

            ' An empty folder stays NodeContracted with the closed image, so each later expand
            ' reads the disk again.
            If e.Node.Nodes.Count > 0 Then
                e.Node.Tag = NodeExpanded
                e.Node.ImageIndex = 1
                e.Node.SelectedImageIndex = 1
            End If
        End If
    End Sub

    Private Sub OnBeforeCollapse(ByVal Sender As Object, _
         ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeFiles.BeforeCollapse

        ' Only the icon changes on collapse. The Tag stays NodeExpanded, so the children are not
        ' reloaded on the next expand.
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0

    End Sub

    '********************************************************************************
    '* Name        : OnAfterSelect Sub
    '* Scope       : Private
    '* Arguments   : [in]  Sender: object 
    '*               [In]  e: parameters for event
    '* Return      : Nothing
    '* Pre-requisite: None
    '* Process     : Manage the Selection of a Node: If file updates the labels for a feasible command
    '********************************************************************************
    Private Sub OnAfterSelect(ByVal Sender As Object, _
         ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeFiles.AfterSelect

        If e.Node.Tag = NodeFile Then
            ' For a file, the folder is the parent's path. TX_File is filled too, so Save mode
            ' offers the existing name for overwriting.
            LB_Dir.Text = e.Node.Parent.FullPath
            LB_File.Text = e.Node.Text
            TX_File.Text = e.Node.Text
            BT_Open.Enabled = True
        Else
            LB_Dir.Text = e.Node.FullPath
            LB_File.Text = ""
            TX_File.Text = ""
            BT_Open.Enabled = False
        End If
    End Sub
    Private Sub NodeClk(ByVal Sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeFiles.NodeMouseClick
        ' Every mouse button selects the clicked node, so the context menu commands act on the
        ' node under the pointer.
        TreeFiles.SelectedNode = e.Node
    End Sub
    Private Sub NodeDblClk(ByVal Sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeFiles.NodeMouseDoubleClick
        ' A double-click acts only on file nodes with a name in TX_File, and then follows the
        ' current mode.
        If e.Node.Tag <> NodeFile Or Me.TX_File.Text = "" Then Return
        If __OperatingMode = OperatingModes.ModeOpen Then
            FormReturnOpen()
        Else
            FormReturnSave()
        End If
    End Sub
    Private Sub AfterEdit(ByVal Sender As Object, ByVal e As NodeLabelEditEventArgs) Handles TreeFiles.AfterLabelEdit
        Try
            ' At this point e.Node.Text still holds the old name and e.Label holds the new one.
            ' RenameDirectory throws for a file node, for a drive root without a parent, or when
            ' e.Label is Nothing after an unchanged edit, and the edit is then cancelled.
            My.Computer.FileSystem.RenameDirectory(e.Node.Parent.FullPath & "\" & e.Node.Text, e.Label)

        Catch ex As Exception
            e.CancelEdit = True
        End Try
        ' Label editing is switched off again so that only the Rename menu item can start an edit.
        TreeFiles.LabelEdit = False
    End Sub
#Region "Context Menu Management"
    Private Sub CM_Rename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM_Rename.Click
        TreeFiles.LabelEdit = True
        ' BeginEdit works on the selected node, which NodeClk has set to the right-clicked node.
        TreeFiles.SelectedNode.BeginEdit()
    End Sub

    Private Sub CM_Insert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM_Insert.Click
        NewDirectoryNode()
    End Sub

    Private Sub CM_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM_Exit.Click
        ' Closing here leaves DialogResult unset and _FileName empty.
        Me.Close()
    End Sub
#End Region

#Region "Toolstrip Management"
    Private Sub Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Open.Click
        ' BT_Open is only enabled after a file node is selected, so LB_File holds a name here.
        FormReturnOpen()
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        FormReturnSave()
    End Sub
    Private Sub NewDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_NewDirectory.Click
        ' The new folder is created in LB_Dir, which is the selected folder or the parent of the
        ' selected file.
        NewDirectoryNode()
    End Sub

    Private Sub Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Exit.Click
        Me.Close()
    End Sub
#End Region
End Class
