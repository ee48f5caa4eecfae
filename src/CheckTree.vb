' Shows every drive's folders in a checkable tree and, on confirmation, writes the checked paths
' into ItemSet.karipath. Load clears that value, builds the image list and adds one node per drive
' with two folder levels below it. Each expand loads one more level below the new children, so
' nodes can show an expand sign before the user opens them. Button1 walks the whole tree and joins
' each checked node's FullPath with "|".
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

Public Class CheckTree
#Region "Scope-level declarations"
    Private ilMain As ImageList
#End Region

#Region "Private forward declarations"
    ''' <summary>
    ''' The order of the images sets the indexes used elsewhere: 0 is the CD drive, 2 the floppy
    ''' drive, 3 the local drive, 4 the closed folder and 5 the network. GetDriveIndex and
    ''' AddSubNodes depend on these positions.
    ''' </summary>
    Private Sub PopulateList()
        Try
            ilMain = New ImageList()
            ilMain.Images.Add(New Bitmap(My.Resources.cddrive))
            ilMain.Images.Add(New Bitmap(My.Resources.controlpanel))
            ilMain.Images.Add(New Bitmap(My.Resources.floppydrive))
            ilMain.Images.Add(New Bitmap(My.Resources.localdrive))
            ilMain.Images.Add(New Bitmap(My.Resources.folderclosed))
            ilMain.Images.Add(New Bitmap(My.Resources.network))
            ilMain.Images.Add(New Bitmap(My.Resources.MyComputer))
            ilMain.Images.Add(New Bitmap(My.Resources.recycle))
            ilMain.Images.Add(New Bitmap(My.Resources.folderopen))
            ilMain.Images.Add(New Bitmap(My.Resources.textFile))

            treeMain.ImageList = ilMain
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub RunSetupCode()
        Try
            '清空treeview
            treeMain.Nodes.Clear()
            PopulateList()

            'get drives on the computer
            Dim drives As DriveInfo() = DriveInfo.GetDrives()
            Dim drv As DriveInfo
            Dim parent As TreeNode
            For Each drv In drives
                'add to the tree
                parent = treeMain.Nodes.Add(drv.Name.Substring(0, drv.Name.LastIndexOf("\")))
                parent.Tag = drv.Name
                parent.ImageIndex = GetDriveIndex(drv)
                parent.SelectedImageIndex = parent.ImageIndex

                'recurse through drive
                If drv.IsReady Then
                    AddSubNodes(parent, drv.Name, True)
                End If
            Next

            treeMain.SelectedNode = treeMain.Nodes(0)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns an index into ilMain as PopulateList filled it. Drive types not listed share the
    ''' network image at index 5.
    ''' </summary>
    Public Function GetDriveIndex(ByVal d As DriveInfo) As Integer
        Try
            Select Case d.DriveType
                Case DriveType.CDRom
                    Return 0
                Case DriveType.Fixed
                    Return 3
                Case DriveType.Network
                    Return 5
                Case DriveType.Removable
                    Return 2
                Case Else
                    Return 5
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' When iterate is True, the method adds the children and then one level of grandchildren below
    ''' each new child. The recursive call passes False, so it stops after two levels.
    ''' </summary>
    Private Sub AddSubNodes(ByVal node As TreeNode, ByVal dirName As String, ByVal iterate As Boolean)
        Dim exists As Boolean
        Try
            For Each s As String In Directory.GetDirectories(dirName)
                exists = False

                'ensure that we do not duplicate folder entries in the tree
                For Each childNode As TreeNode In node.Nodes
                    If childNode.Text = s.Substring(s.LastIndexOf("\") + 1) Then
                        exists = True
                        Exit For
                    End If
                Next

                If Not exists Then
                    'add to the tree
                    Dim cNode As TreeNode = node.Nodes.Add(s.Substring(s.LastIndexOf("\") + 1))
                    cNode.ImageIndex = 4
                    cNode.SelectedImageIndex = 4
                    cNode.Tag = s
                    If iterate Then AddSubNodes(cNode, s, False)
                End If
            Next
        Catch ex As UnauthorizedAccessException
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Private events"
    Private Sub treeMain_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeMain.AfterExpand
        Try
            ' Drive nodes are skipped because setup has already loaded their two levels. For a
            ' deeper node, each child gets its own children, keeping one level loaded ahead.
            If Not (e.Node.Parent Is Nothing) Then
                For Each node As TreeNode In e.Node.Nodes
                    AddSubNodes(node, node.Tag.ToString(), False)
                Next
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub CheckTree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing the value first means that closing with Command2 leaves it empty, so no earlier
        ' selection carries over.
        ItemSet.karipath = ""
        Try
            RunSetupCode()
        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" + vbCrLf + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            For Each myNode As TreeNode In treeMain.Nodes
                NodeCheck(myNode)
            Next
        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" + vbCrLf + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The form closes even if collecting the paths failed, and karipath may then hold only
        ' part of the selection.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Preorder recursion adds a checked parent and also any checked descendants. With C: and
    ''' C:\Windows checked, the result is "C:|C:\Windows", because FullPath joins node texts with
    ''' the tree's path separator.
    ''' </summary>
    Public Sub NodeCheck(ByVal myNode As TreeNode)
        Try
            If myNode.Checked Then
                If ItemSet.karipath = "" Then
                    ItemSet.karipath = myNode.FullPath
                Else
                    ItemSet.karipath = ItemSet.karipath + "|" + myNode.FullPath
                End If
            End If

            For Each mySubNode As TreeNode In myNode.Nodes
                NodeCheck(mySubNode)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class
