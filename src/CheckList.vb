' Shows the duplicate-file candidates held in ItemSet.dupCheckList as rows in ListView1, and lets
' the user check rows, export the list, and send the checked files to the recycle bin. When the
' form is first shown it fills the list and calls Moromoro.DupListSet, and it enables the action
' controls only if at least one row was loaded. Each row's column 2 is a folder and column 3 a
' file name, and the delete and open actions join them into a full path. The context menu opens
' the selected file through its file association, or with an external program picked through the
' DupCheck form's OpenFileDialog and stored in anotherAP, so that program must be picked before
' the "open with" item can work.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Public Class CheckList

    ''' <summary>
    ''' Path of the external program chosen in MenuItem3_Click. It stays Nothing until then, so
    ''' File.Exists returns False and MenuItem2 shows its "not selected" message.
    ''' </summary>
    Private anotherAP As String

    '出力ボタン押下
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Either helper returning False ends the export silently, so the completion message
            ' appears only after OutSet and then WriteCsv to ItemSet.karipath both succeed.
            If Not Moromoro.OutSet(Me) Then
                Exit Sub
            End If
            If Not Moromoro.WriteCsv(ItemSet.karipath, Me) Then
                Exit Sub
            End If


            MessageBox.Show("重複ファイルチェックリストの出力が完了しました")

        Catch ex As Exception

            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" + vbCrLf + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


    '処理中にフォームが中間に移動しUIロックが外れることがあるのでリスト確定後に動作を抑止
    Private Sub CheckList_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown


        ListView1.ContextMenuStrip = Me.ContextMenuStrip1


        ' Every control, including the Close button, is disabled while the list is filled, so the
        ' user cannot act on a partly built list.
        Button1.Enabled = False
        CheckBox2.Enabled = False
        Button3.Enabled = False
        Command2.Enabled = False
        ListView1.Enabled = False

        Try


            '価を入れたうえでListに出力
            Dim strArray() As String

            ' BeginUpdate and EndUpdate stop the list redrawing after each added row. Each entry
            ' must be a String array, because DirectCast throws on any other type, and that error
            ' is caught below with the list left partly filled.
            ListView1.BeginUpdate()

            For i As Integer = 0 To ItemSet.dupCheckList.Count - 1
                strArray = DirectCast(ItemSet.dupCheckList(i), String())
                ListView1.Items.Add(New ListViewItem(strArray))
            Next
            ListView1.EndUpdate()
            Moromoro.DupListSet(Me)

            Me.Refresh()

        Catch ex As Exception

            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" + vbCrLf + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ' This runs even after an error. With zero rows only Close is re-enabled, so export,
        ' delete and the check-all box stay off for an empty list.
        Command2.Enabled = True
        '件数０の場合抑止から復帰
        If ListView1.Items.Count > 0 Then
            ListView1.Enabled = True
            CheckBox2.Enabled = True
            Button3.Enabled = True
            Button1.Enabled = True

        End If

    End Sub
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click

        Me.Close()
    End Sub

    'チェックボックスチェック時
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Item As ListViewItem

            '閾値0のファイルのチェック状態を切り替える
            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1

                Item = ListView1.Items(i)
                If Item.SubItems.Item(1).Text = "0" Then
                    ListView1.Items(i).Checked = CheckBox2.Checked
                End If

            Next
            ' Return still runs the Finally block, which restores the cursor and re-enables the
            ' form.
            Return

        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" + vbCrLf + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim sMethodName As String
        Dim sClassName As String
        ' Frame 0 is this method, so every trace line starts with this class's full name and this
        ' method's name.
        Dim st As New StackTrace(False)
        sClassName = st.GetFrame(0).GetMethod.ReflectedType.FullName

        sMethodName = st.GetFrame(0).GetMethod.Name

        ItemSet.StartTime = Now()


        Dim killCount As Integer = 0
        Dim ErrCount As Integer = 0
        Try

            ' Answering No shows a message and exits, and because the Exit Sub is inside the Try,
            ' Finally still re-enables the form.
            If MessageBox.Show("チェックしたファイルを削除します。よろしいですか？", "", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

            Else
                MessageBox.Show("処理を終了します")
                Exit Sub

            End If

            Dim Item As ListViewItem


            '削除するファイルを発行する

            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1

                If ListView1.Items(i).Checked Then

                    Item = ListView1.Items(i)

                    Try
                        ' The full path is column 2 joined with column 3. The file goes to the
                        ' recycle bin, and a dialog appears only if the operation fails.
                        My.Computer.FileSystem.DeleteFile(System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin)
                        Moromoro.WriteTraceLog(sClassName + "." + sMethodName + vbTab + "Delete" + vbTab + System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), True, Nothing)
                        killCount += 1

                        ListView1.Items(i).BackColor = System.Drawing.Color.Gray
                        ListView1.Items(i).Checked = False


                    Catch ex As System.IO.IOException
                        Moromoro.WriteTraceLog(sClassName + "." + sMethodName + vbTab + "Error Del" + vbTab + System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), False, ex)
                        ErrCount += 1


                        Continue For
                    Catch ex As OperationCanceledException
                        Moromoro.WriteTraceLog(sClassName + "." + sMethodName + vbTab + "Error Del" + vbTab + System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), False, ex)
                        ErrCount += 1


                        Continue For
                    Catch ex As System.UnauthorizedAccessException
                        Moromoro.WriteTraceLog(sClassName + "." + sMethodName + vbTab + "Error Del" + vbTab + System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), False, ex)
                        ErrCount += 1



                        Continue For
                    Catch ex As System.ArgumentException
                        Moromoro.WriteTraceLog(sClassName + "." + sMethodName + vbTab + "Error Del" + vbTab + System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), False, ex)
                        ErrCount += 1

                        Continue For
                    Catch ex As System.NotSupportedException
                        Moromoro.WriteTraceLog(sClassName + "." + sMethodName + vbTab + "Error Del" + vbTab + System.IO.Path.Combine(Item.SubItems.Item(2).Text, Item.SubItems.Item(3).Text), False, ex)
                        ErrCount += 1

                        Continue For
                    Catch ex As Exception
                        Throw

                    End Try
                Else
                    Continue For
                End If

            Next

            ' Example: with three rows checked and one file locked, the summary reports 2 deleted
            ' and 1 error, along with the start and end times.
            ItemSet.EndTime = Now()

            MessageBox.Show("削除処理完了" & vbCrLf & vbCrLf & "削除ファイル件数　　　：" & killCount & vbCrLf & "処理エラー発生件数　　：" & ErrCount & vbCrLf & _
                            "開始時刻　　　　　　　：" & ItemSet.StartTime & vbCrLf & "終了時刻　　　　　　　：" & ItemSet.EndTime)

        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" + vbCrLf + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
            Me.Enabled = True

        End Try

    End Sub


#Region "コンテキストメニューおよび関連処理"

    '関連付けで開く
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        Dim FilePath As String
        Dim ii As Integer


        Try
            ' Only the first selected row is used, and nothing happens if the file no longer
            ' exists.
            If ListView1.SelectedItems.Count > 0 Then

                ii = ListView1.SelectedItems(0).Index
                FilePath = System.IO.Path.Combine(ListView1.Items(ii).SubItems(2).Text, ListView1.Items(ii).SubItems(3).Text)


                If System.IO.File.Exists(FilePath) Then
                    ' The path is wrapped in double quotes before being handed to Process.Start.
                    FilePath = Chr(34) & FilePath & Chr(34)
                    System.Diagnostics.Process.Start(FilePath)
                End If
            End If
        Catch ex As Exception
            Debug.Write("Error: " + ex.Message)
        End Try
    End Sub

    '選択アプリケーションで開く
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        Dim FilePath As String
        Dim ii As Integer

        Try
            If ListView1.SelectedItems.Count > 0 Then
                ' The external program is checked first, so a missing program gives a message even
                ' when the selected file exists.
                If System.IO.File.Exists(Me.anotherAP) Then
                    ii = ListView1.SelectedItems(0).Index
                    FilePath = System.IO.Path.Combine(ListView1.Items(ii).SubItems(2).Text, ListView1.Items(ii).SubItems(3).Text)


                    If System.IO.File.Exists(FilePath) Then
                        FilePath = Chr(34) & FilePath & Chr(34)
                        ' The quoted file path is passed as the argument, so a path containing
                        ' spaces reaches the program as a single argument.
                        System.Diagnostics.Process.Start(Me.anotherAP, FilePath)
                    End If
                Else
                    MessageBox.Show("外部アプリケーションが選択されていないか、存在していません")
                End If
            End If
        Catch ex As Exception
            Debug.Write("Error: " + ex.Message)
        End Try
    End Sub


    '選択アプリケーション指定
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem3.Click

        Try

            ' The dialog belongs to the DupCheck form and is reused, so its file name and start
            ' folder are cleared on each use.
            My.Forms.DupCheck.OpenFileDialog1.FileName = ""
            My.Forms.DupCheck.OpenFileDialog1.InitialDirectory = ""

            My.Forms.DupCheck.OpenFileDialog1.Filter = _
                    "EXEファイル(*.EXE)|*.EXE|すべてのファイル(*.*)|*.*"
            ' FilterIndex counts from 1, so 2 preselects the "all files" filter.
            My.Forms.DupCheck.OpenFileDialog1.FilterIndex = 2


            My.Forms.DupCheck.OpenFileDialog1.Title = "外部アプリケーションを選択してください"

            My.Forms.DupCheck.OpenFileDialog1.RestoreDirectory = True

            My.Forms.DupCheck.OpenFileDialog1.CheckFileExists = True

            My.Forms.DupCheck.OpenFileDialog1.CheckPathExists = True


            If My.Forms.DupCheck.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Only OK replaces the stored program, and Cancel keeps the earlier choice.
                Me.anotherAP = My.Forms.DupCheck.OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Debug.Write("Error: " + ex.Message)
        End Try
    End Sub


#End Region

End Class
