<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A temporary folder per test, and ItemSet reset to every option off with empty lists, since
''' ItemSet is one shared module.
''' </summary>
Public MustInherit Class TestFolder
    Implements IDisposable

    ''' <summary>
    ''' Gives each test its own folder under the temp path, and puts ItemSet's shared options,
    ''' threshold, cancel flag and lists back to a known state before every test, since they outlive
    ''' a single test; the assembly attribute runs tests one at a time for the same reason.
    ''' MakeFiles creates empty files, RunCheck chains scan, list-building and the dialog's check in
    ''' screen order, Rows copies dupCheckList for assertions, and Dispose deletes the folder with
    ''' all its contents.
    ''' </summary>
    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "DupCheckTest_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(Root)
        ItemSet.littleBig = False : ItemSet.oneTwoByte = False : ItemSet.hiraKana = False
        ItemSet.spaceDel = False : ItemSet.numThrough = False : ItemSet.userDel = False
        ItemSet.seikiName = False : ItemSet.extCheck = False : ItemSet.subCheck = False
        ItemSet.anotherMaster = False : ItemSet.anotherAppend = False : ItemSet.cancelFlag = False
        ItemSet.upDownNum = 0
        ItemSet.tempWork.Clear() : ItemSet.masterDir.Clear() : ItemSet.appendDir.Clear() : ItemSet.dupCheckList.Clear()
    End Sub

    'フォルダ（なければ作成）内にファイルを作り、そのフォルダを返す
    Protected Function MakeFiles(ByVal folder As String, ParamArray names() As String) As String
        Dim dir As String = Path.Combine(Root, folder)
        Directory.CreateDirectory(dir)
        For Each name As String In names
            File.WriteAllText(Path.Combine(dir, name), "")
        Next
        Return dir
    End Function

    '一覧作成から重複チェックまで、画面と同じ順に実行する
    Protected Sub RunCheck(ByVal masterFolder As String, Optional ByVal appendFolder As String = Nothing)
        ItemSet.DupDirFileCheck(masterFolder)
        ItemSet.DupListMake(True)
        ' onlyMaster follows from whether an append folder was given, which decides the check the
        ' dialog runs.
        ItemSet.onlyMaster = appendFolder Is Nothing
        If appendFolder IsNot Nothing Then
            ' tempWork is cleared so the append list holds only the append folder's files.
            ItemSet.tempWork.Clear()
            ItemSet.DupDirFileCheck(appendFolder)
            ItemSet.DupListMake(False)
        End If
        Using dialog As New ProgressDialog()
            ' ShowDialog returns only after the Shown handler has run the check and closed the
            ' dialog.
            dialog.ShowDialog()
        End Using
    End Sub

    Protected Function Rows() As List(Of String())
        Dim result As New List(Of String())
        For Each row As String() In ItemSet.dupCheckList
            result.Add(row)
        Next
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
