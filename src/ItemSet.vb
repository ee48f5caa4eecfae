' Finds groups of files whose normalized names are equal or lie within a distance limit, and
' builds the rows that list each group. DupDirFileCheck gathers file paths into tempWork.
' DupListMake turns each path into a {path, key, key without digits} record in masterDir or
' appendDir. DupFileCheck2 then groups records within masterDir, or DupFileCheck3 matches
' masterDir against appendDir, and either one appends display rows to dupCheckList. Every stage
' shares the module's lists and option flags, so the stages must run in that order, and the
' grouping passes remove records from the lists as they match them.
Imports System.IO

Friend Module ItemSet
    Public karipath, inSetDir As String
    ''' <summary>
    ''' When littleBig, oneTwoByte or hiraKana is False, DupListMake folds case, character width or
    ''' kana in the key. When spaceDel is True it strips whitespace from the key. numThrough=True
    ''' lets names that differ only in digits match by distance. anotherMaster and anotherAppend
    ''' replace file date and size with "-" in the result rows. cancelFlag stops the grouping loops.
    ''' </summary>
    Public anotherMaster, anotherAppend, cancelFlag, littleBig, hiraKana, oneTwoByte, onlyMaster, subCheck, spaceDel, numThrough, userDel, seikiName, extCheck As Boolean
    Public userDelName As String
    Public upDownNum As Integer
    Public StartTime, EndTime As DateTime
    ''' <summary>
    ''' Each list below is a plain ArrayList paired with a Synchronized wrapper, and the code uses
    ''' only the wrapper. Single calls such as Add from Parallel.For bodies are therefore
    ''' serialized, but a sequence of calls is not atomic.
    ''' </summary>
    Public dupCheckListM As New ArrayList
    Public dupCheckList As ArrayList = ArrayList.Synchronized(dupCheckListM)
    Public dupCheckDirM As New ArrayList
    Public dupCheckDir As ArrayList = ArrayList.Synchronized(dupCheckDirM)
    Public appendDirM As New ArrayList
    Public appendDir As ArrayList = ArrayList.Synchronized(appendDirM)
    Public masterDirM As New ArrayList
    Public masterDir As ArrayList = ArrayList.Synchronized(masterDirM)
    Public dupListM As New ArrayList
    Public dupList As ArrayList = ArrayList.Synchronized(dupListM)
    Public tempWorkM As New ArrayList
    Public tempWork As ArrayList = ArrayList.Synchronized(tempWorkM)

    ''' <summary>
    ''' Groups similar records inside masterDir and removes them from masterDir as it goes, so each
    ''' record ends up in at most one group. It returns the number of comparisons that threw, and it
    ''' rethrows any other failure.
    ''' </summary>
    Public Function DupFileCheck2(ByVal keyLength As Integer, ByRef FormInstance As ProgressDialog) As Integer
        Dim stCnt, endKey, dupCnt As Integer
        'エラーがあった時用にクラス名、メソッド名を取得
        Dim st As New StackTrace(False)
        ' Frame 0 is this method itself, so the class and method names come from the running code
        ' and are only used in log text.
        Dim stClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim stMethodName As String = st.GetFrame(0).GetMethod.Name
        'エラーカウントを初期化
        Dim errCnt As Integer = 0
        Try
            stCnt = 0
            dupCnt = 0
            'カウントアップ用
            dupCheckList.Clear()
            ' Each pass takes record 0 as the group source and removes it together with its
            ' matches. The loop therefore ends when at most one record is left, because a lone
            ' record has nothing to compare against.
            Do While masterDir.Count > 1
                Dim stSource() As String = CType(masterDir.Item(0), String())
                dupCheckDir.Clear()
                dupList.Clear()
                ' Index 0 is seeded here so that the source record is removed along with its
                ' matches after the comparison.
                dupList.Add(0)
                ' Compares the source with every other record in parallel. dupCheckDir and dupList
                ' are filled in whatever order the threads finish, so the match rows are
                ' unordered.
                Parallel.For(1, masterDir.Count, _
                             Sub(i As Integer)
                                 Dim st2() As String = CType(masterDir.Item(i), String())
                                 Try
                                     ' Records with the same full path are never paired.
                                     If stSource(0) <> st2(0) Then
                                         Dim levCnt As Integer
                                         If stSource(1) = st2(1) Then
                                             levCnt = 0
                                         Else
                                             ' A keyLength of 0 admits only identical keys. The
                                             ' placeholder 99 is greater than 0, so differing keys
                                             ' fail the test below without calling LDCheck.
                                             If keyLength = 0 Then
                                                 levCnt = 99
                                             Else
                                                 levCnt = LDCheck(stSource(1), st2(1))
                                             End If
                                         End If
                                         ' Equal keys always pass, since 0 is never greater than a
                                         ' non-negative keyLength. Other pairs pass when LDCheck's
                                         ' value is at most keyLength.
                                         If levCnt <= keyLength Then
                                             If numThrough = True Then
                                                 Dim stMatch() As String = New String() {levCnt.ToString(), st2(0)}
                                                 dupCheckDir.Add(stMatch)
                                                 dupList.Add(i)
                                             ElseIf Not (levCnt <> 0 And stSource(2) = st2(2)) Then
                                                 Dim stMatch() As String = New String() {levCnt.ToString(), st2(0)}
                                                 dupCheckDir.Add(stMatch)
                                                 dupList.Add(i)
                                             End If
                                         End If
                                     End If
                                 Catch ex As Exception
                                     Try
                                         ' The log line joins the class and method names, a tab, a
                                         ' label, and the two paths being compared. A failure
                                         ' while logging is swallowed so that one bad pair cannot
                                         ' stop the parallel loop.
                                         Dim stLogMessage() As String = New String() {stClassName, ".", stMethodName, vbTab, "Error Check", vbTab, stSource(0), vbTab, st2(0)}
                                         WriteTraceLog(Join(stLogMessage, ""), False, ex)
                                         ' errCnt is shared by all worker threads, so it is
                                         ' incremented atomically.
                                         Threading.Interlocked.Increment(errCnt)
                                     Catch exx As Exception
                                     End Try
                                 End Try
                             End Sub)
                ' A group is emitted only when at least one match was found. dupCnt numbers the
                ' groups from 1.
                If dupCheckDir.Count <> 0 Then
                    Dim fileList() As String
                    dupCnt += 1
                    ' The source row has the group number, "-" in the distance column, the folder,
                    ' and the file name. It then holds either "-" placeholders, the last write
                    ' time and size, or "NoFile" when the path no longer exists.
                    If anotherMaster = True Then
                        '※これだと最後に同名がない場合はマスター側に同名を表示させません。
                        fileList = New String() {dupCnt.ToString(), "-", System.IO.Path.GetDirectoryName(stSource(0)), System.IO.Path.GetFileName(stSource(0)), "-", "-"}
                    Else
                        If File.Exists(stSource(0)) = True Then
                            Dim srcFileInfo As New FileInfo(stSource(0))
                            Dim srcFileSize As Long = srcFileInfo.Length
                            ' The size is whole kilobytes by integer division, so 2,560 bytes
                            ' shows as "2 KB" and anything under 1,024 bytes shows as "0 KB".
                            fileList = New String() {dupCnt.ToString(), "-", System.IO.Path.GetDirectoryName(stSource(0)), System.IO.Path.GetFileName(stSource(0)), srcFileInfo.LastWriteTime.ToString(), Format(srcFileSize \ 1024, "#,0") & " KB"}
                            srcFileInfo = Nothing
                        Else
                            fileList = New String() {dupCnt.ToString(), "-", System.IO.Path.GetDirectoryName(stSource(0)), System.IO.Path.GetFileName(stSource(0)), "NoFile", "NoFile"}
                        End If
                    End If
                    dupCheckList.Add(fileList)
                    ' Each match row carries the same group number and puts the distance that was
                    ' found in the second column.
                    For i As Integer = 0 To dupCheckDir.Count - 1
                        Dim stMatch() As String = CType(dupCheckDir.Item(i), String())
                        If anotherMaster = True Then
                            fileList = New String() {dupCnt.ToString(), stMatch(0), System.IO.Path.GetDirectoryName(stMatch(1)), System.IO.Path.GetFileName(stMatch(1)), "-", "-"}
                        Else
                            If File.Exists(stMatch(1)) = True Then
                                Dim matchFileInfo As New FileInfo(stMatch(1))
                                Dim matchFileSize As Long = matchFileInfo.Length
                                fileList = New String() {dupCnt.ToString(), stMatch(0), System.IO.Path.GetDirectoryName(stMatch(1)), System.IO.Path.GetFileName(stMatch(1)), matchFileInfo.LastWriteTime.ToString(), Format(matchFileSize \ 1024, "#,0") & " KB"}
                                matchFileInfo = Nothing
                            Else
                                fileList = New String() {dupCnt.ToString(), stMatch(0), System.IO.Path.GetDirectoryName(stMatch(1)), System.IO.Path.GetFileName(stMatch(1)), "NoFile", "NoFile"}
                            End If
                        End If
                        dupCheckList.Add(fileList)
                    Next
                End If
                ' The indices are sorted and then removed from highest to lowest. Removing a lower
                ' index first would shift the later records and remove the wrong ones.
                dupList.Sort()
                For cntUp As Integer = dupList.Count - 1 To 0 Step -1
                    endKey = CType(dupList.Item(cntUp), Integer)
                    masterDir.RemoveAt(endKey)
                Next
                ' Progress advances by the number of records removed, which includes the source.
                ' For example, a source with two matches adds 3.
                stCnt += dupList.Count
                FormInstance.Label6.Text = stCnt.ToString()
                FormInstance.ProgressBar1.Value = stCnt
                ' DoEvents lets the dialog repaint and lets the Cancel action set cancelFlag
                ' between groups.
                Application.DoEvents()
                If cancelFlag = True Then
                    ' Leaving through Exit Try skips the final progress update below.
                    Exit Try
                End If
            Loop
            ' The record left over when the loop ends is counted here, so that the progress total
            ' matches the starting number of masterDir records.
            If masterDir.Count = 1 Then                              'cntUP分を足す。
                stCnt += 1
            End If
            FormInstance.Label6.Text = stCnt.ToString()
            FormInstance.ProgressBar1.Value = stCnt
            Application.DoEvents()
        Catch ex As Exception
            Throw
        Finally
        End Try
        Return errCnt
    End Function

    ''' <summary>
    ''' Matches each masterDir record against appendDir. Only appendDir entries are removed when
    ''' they match, so each append file joins at most one master's group, while master records are
    ''' never removed. It returns the number of comparisons that threw.
    ''' </summary>
    Public Function DupFileCheck3(ByVal keyLength As Integer, ByRef FormInstance As ProgressDialog) As Integer
        Dim stCnt, endKey, dupCnt As Integer
        'エラーがあった時用にクラス名、メソッド名を取得
        Dim st As New StackTrace(False)
        Dim stClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim stMethodName As String = st.GetFrame(0).GetMethod.Name
        'エラーカウントを初期化
        Dim errCnt As Integer = 0
        Try
            stCnt = 0
            dupCnt = 0
            'カウントアップ用
            dupCheckList.Clear()
            ' Progress here counts master records rather than removed entries, moving up by 1 for
            ' each master.
            For masterCnt As Integer = 0 To masterDir.Count - 1
                Dim stSource() As String = CType(masterDir.Item(masterCnt), String())
                dupCheckDir.Clear()
                dupList.Clear()
                ' Unlike DupFileCheck2, nothing is seeded into dupList, because the source belongs
                ' to masterDir and must not be removed from appendDir.
                Parallel.For(0, appendDir.Count,
                    Sub(i As Integer)
                        Dim st2() As String = CType(appendDir.Item(i), String())
                        Try
                            ' The matching rules are the same as in DupFileCheck2: same path never
                            ' pairs, a keyLength of 0 means exact keys only, and the
                            ' digit-stripped check applies unless numThrough is set.
                            If stSource(0) <> st2(0) Then
                                Dim levCnt As Integer
                                If stSource(1) = st2(1) Then
                                    levCnt = 0
                                Else
                                    If keyLength = 0 Then
                                        levCnt = 99
                                    Else
                                        levCnt = LDCheck(stSource(1), st2(1))
                                    End If
                                End If
                                If levCnt <= keyLength Then
                                    If numThrough = True Then
                                        Dim stMatch() As String = New String() {levCnt.ToString(), st2(0)}
                                        dupCheckDir.Add(stMatch)
                                        dupList.Add(i)
                                    ElseIf Not (levCnt <> 0 And stSource(2) = st2(2)) Then
                                        Dim stMatch() As String = New String() {levCnt.ToString(), st2(0)}
                                        dupCheckDir.Add(stMatch)
                                        dupList.Add(i)
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            Try
                                Dim stLogMessage() As String = New String() {stClassName, ".", stMethodName, vbTab, "Error Check", vbTab, stSource(0), vbTab, st2(0)}
                                WriteTraceLog(Join(stLogMessage, ""), False, ex)
                                Threading.Interlocked.Increment(errCnt)
                            Catch exx As Exception
                            End Try
                        End Try
                    End Sub)
                If dupCheckDir.Count <> 0 Then
                    Dim fileList() As String
                    dupCnt += 1
                    ' anotherMaster controls the columns of the master's row, while anotherAppend
                    ' below controls the columns of the appendDir match rows.
                    If anotherMaster = True Then
                        '※これだと最後に同名がない場合はマスター側に同名を表示させません。
                        fileList = New String() {dupCnt.ToString(), "-", System.IO.Path.GetDirectoryName(stSource(0)), System.IO.Path.GetFileName(stSource(0)), "-", "-"}
                    Else
                        If File.Exists(stSource(0)) = True Then
                            Dim srcFileInfo As New FileInfo(stSource(0))
                            Dim srcFileSize As Long = srcFileInfo.Length
                            fileList = New String() {dupCnt.ToString(), "-", System.IO.Path.GetDirectoryName(stSource(0)), System.IO.Path.GetFileName(stSource(0)), srcFileInfo.LastWriteTime.ToString(), Format(srcFileSize \ 1024, "#,0") & " KB"}
                            srcFileInfo = Nothing
                        Else
                            fileList = New String() {dupCnt.ToString(), "-", System.IO.Path.GetDirectoryName(stSource(0)), System.IO.Path.GetFileName(stSource(0)), "NoFile", "NoFile"}
                        End If
                    End If
                    dupCheckList.Add(fileList)
                    For i As Integer = 0 To dupCheckDir.Count - 1
                        Dim stMatch() As String = CType(dupCheckDir.Item(i), String())
                        If anotherAppend = True Then
                            fileList = New String() {dupCnt.ToString(), stMatch(0), System.IO.Path.GetDirectoryName(stMatch(1)), System.IO.Path.GetFileName(stMatch(1)), "-", "-"}
                        Else
                            If File.Exists(stMatch(1)) = True Then
                                Dim matchFileInfo As New FileInfo(stMatch(1))
                                Dim matchFileSize As Long = matchFileInfo.Length
                                fileList = New String() {dupCnt.ToString(), stMatch(0), System.IO.Path.GetDirectoryName(stMatch(1)), System.IO.Path.GetFileName(stMatch(1)), matchFileInfo.LastWriteTime.ToString(), Format(matchFileSize \ 1024, "#,0") & " KB"}
                                matchFileInfo = Nothing
                            Else
                                fileList = New String() {dupCnt.ToString(), stMatch(0), System.IO.Path.GetDirectoryName(stMatch(1)), System.IO.Path.GetFileName(stMatch(1)), "NoFile", "NoFile"}
                            End If
                        End If
                        dupCheckList.Add(fileList)
                    Next
                End If
                ' The matched appendDir indices are removed from highest to lowest after sorting,
                ' so each index still points to the intended entry. Later masters can then no
                ' longer match those files.
                If dupList.Count <> 0 Then
                    dupList.Sort()
                    For cntUp As Integer = dupList.Count - 1 To 0 Step -1
                        endKey = CType(dupList.Item(cntUp), Integer)
                        appendDir.RemoveAt(endKey)
                    Next
                End If
                stCnt += 1
                FormInstance.Label6.Text = stCnt.ToString()
                FormInstance.ProgressBar1.Value = stCnt
                Application.DoEvents()
                If cancelFlag = True Then
                    ' Cancelling stops before the next master is processed, and the groups built
                    ' so far remain in dupCheckList.
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
        End Try
        Return errCnt
    End Function

    ''' <summary>
    ''' Adds the path of every file directly in stSourcePath to tempWork, and also descends into
    ''' subfolders when subCheck is set. Because the adds run in parallel, the order of tempWork is
    ''' not the directory order.
    ''' </summary>
    Public Function DupDirFileCheck(ByVal stSourcePath As String) As Integer
        'エラーがあった時用にクラス名、メソッド名を取得
        Dim st As New StackTrace(False)
        Dim stClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim stMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim errCnt As Integer = 0 'エラーカウントを初期化
        Try
            ' A failure to add one path is logged and the walk goes on. A failure listing the
            ' folder itself is rethrown to the caller.
            Parallel.ForEach(Directory.GetFiles(stSourcePath),
                Sub(stFilePath As String)
                    Try
                        tempWork.Add(stFilePath)
                    Catch ex As Exception
                        Dim stLogMessage() As String = New String() {stClassName, ".", stMethodName, vbTab, "ErrorCheck", vbTab, stFilePath}
                        WriteTraceLog(Join(stLogMessage, ""), False, ex)
                    End Try
                End Sub)
            If subCheck = True Then
                For Each stSubDir As String In Directory.GetDirectories(stSourcePath)
                    ' Each subfolder is visited sequentially through recursion, and the files in
                    ' each one are again added in parallel.
                    DupDirFileCheck(stSubDir)
                Next
            End If
        Catch ex As Exception
            Throw
        End Try
        Return errCnt
    End Function

    ''' <summary>
    ''' Converts every path in tempWork into a three-element record and appends it to masterDir when
    ''' masterAppend is True, otherwise to appendDir. It returns how many paths failed.
    ''' </summary>
    Public Function DupListMake(ByVal masterAppend As Boolean) As Integer
        'エラーがあった時用にクラス名、メソッド名を取得
        Dim st As New StackTrace(False)
        Dim stClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim stMethodName As String = st.GetFrame(0).GetMethod.Name
        'エラーカウントを初期化
        Dim errCnt As Integer = 0
        Dim wkString As String = Nothing
        Try
            For i As Integer = 0 To tempWork.Count - 1
                Try
                    wkString = tempWork.Item(i)
                    ' Source(2) declares indexes 0 to 2: the full path, the comparison key, and
                    ' the key with digits removed.
                    Dim Source(2) As String
                    Source(0) = wkString
                    If extCheck = True Then
                        ' extCheck decides whether the extension takes part in the comparison key.
                        Source(1) = System.IO.Path.GetFileName(wkString)       'キー
                    Else
                        Source(1) = System.IO.Path.GetFileNameWithoutExtension(wkString)       'キー
                    End If
                    ' userDelName is removed from the key as a regular expression when seikiName
                    ' is set, otherwise as literal text. This happens before the case and width
                    ' conversions, so the pattern is matched against the raw file name.
                    If userDel = True Then
                        If seikiName = True Then
                            Source(1) = System.Text.RegularExpressions.Regex.Replace(Source(1), userDelName, "")
                        Else
                            Source(1) = Source(1).Replace(userDelName, "")
                        End If
                    End If
                    If littleBig = False Then
                        ' Uppercase, then Wide, then Hiragana folding make names equal that differ
                        ' only in case, character width, or katakana versus hiragana.
                        Source(1) = StrConv(Source(1), VbStrConv.Uppercase)
                    End If
                    If oneTwoByte = False Then
                        Source(1) = StrConv(Source(1), VbStrConv.Wide)
                    End If
                    If hiraKana = False Then
                        Source(1) = StrConv(Source(1), VbStrConv.Hiragana)
                    End If
                    If spaceDel = True Then
                        Source(1) = System.Text.RegularExpressions.Regex.Replace(Source(1), "\s", "")
                    End If
                    ' The digit-free key is derived after all normalization, and the grouping
                    ' passes use it to keep names that differ only in digits apart.
                    Source(2) = System.Text.RegularExpressions.Regex.Replace(Source(1), "\d", "")
                    If masterAppend = True Then
                        masterDir.Add(Source)
                    Else
                        appendDir.Add(Source)
                    End If
                Catch ex As Exception
                    Try
                        ' wkString still holds the last path read, so the log names the entry that
                        ' failed. A failure while logging is swallowed so that the loop goes on to
                        ' the next path.
                        Dim stLogMessage() As String = New String() {stClassName, ".", stMethodName, vbTab, "ErrorCheck", vbTab, wkString}
                        WriteTraceLog(Join(stLogMessage, ""), False, ex)
                        errCnt += 1
                    Catch exx As Exception
                    End Try
                End Try
            Next
        Catch ex As Exception
            Throw
        End Try
        Return errCnt
    End Function
End Module
