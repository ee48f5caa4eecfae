' Drives a form that collects master and append directory lists or CSV inputs, copies the chosen
' comparison options into shared ItemSet fields, and runs a duplicate check whose results appear
' in a CheckList dialog after a modal ProgressDialog closes. Directory fields hold several paths
' joined by "|". Each run splits them, optionally drops repeated or nested paths, checks each one
' with Moromoro.InOutCheck and gathers files with ItemSet.DupDirFileCheck before calling
' ItemSet.DupListMake, master side first. Checkbox handlers keep related controls enabled or
' hidden together, and some change other checkboxes, which re-enters those handlers. Combo history
' is loaded from My.Settings string collections on load and copied back on close, and a separate
' button writes the master file list to a CSV.
Option Strict On
Option Explicit On

Public Class DupCheck
    ''' <summary>
    ''' Recreated on each duplicate-check click and disposed after its modal display;
    ''' Moromoro.DupListClear receives it before any data is gathered.
    ''' </summary>
    Private CheckListInstance As CheckList      'チェックデータリスト画面のインスタンスを作成
    ''' <summary>
    ''' Also recreated per click; its count label, bar range and cancel button are set before
    ''' ShowDialog.
    ''' </summary>
    Private ProgressInstance As ProgressDialog   '処理中モーダル画面のインスタンスを作成

    ''' <summary>
    ''' Replaced with a new CheckTree each time either directory button is clicked, and disposed
    ''' once its modal display ends.
    ''' </summary>
    Public CheckTreeInstance As CheckTree      'CheckTree後のディレクトリパス取得のためのインスタンスを作成

    ''' <summary>
    ''' Master-only mode turns off every append input; the reverse branch re-enables them but leaves
    ''' the text and the file-read box as they are.
    ''' </summary>
    Private Sub CheckMasterOnly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckMasterOnly.CheckedChanged

        If CheckMasterOnly.Checked = False Then
            ComboTxtAppend.Enabled = True
            ComboTxtAppend.BackColor = Color.White
            ButtonAppendDir.Enabled = True
            ButtonAppendClear.Enabled = True
            CheckAppendFileRead.Enabled = True
        Else
            ComboTxtAppend.Text = ""
            ComboTxtAppend.Enabled = False
            ComboTxtAppend.BackColor = Color.Gray
            ' If the box was checked, this fires CheckAppendFileRead_CheckedChanged, whose else
            ' branch re-enables the append buttons, so the disables on the following lines must
            ' come after this line to stay in effect.
            CheckAppendFileRead.Checked = False
            ButtonAppendDir.Enabled = False
            ButtonAppendClear.Enabled = False
            CheckAppendFileRead.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Turning user-string deletion off clears its text and forces CheckSeikiName off and disabled,
    ''' since that option is only available alongside it.
    ''' </summary>
    Private Sub CheckUserDel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckUserDel.CheckedChanged

        If CheckUserDel.Checked = True Then
            LabelUserDel.ForeColor = Color.Black
            txtUserDelName.BackColor = Color.White
            txtUserDelName.Enabled = True
            CheckSeikiName.Enabled = True
        Else
            txtUserDelName.Text = ""
            txtUserDelName.BackColor = Color.WhiteSmoke
            LabelUserDel.ForeColor = Color.DarkGray
            txtUserDelName.Enabled = False
            ' Cleared before disabling so a stale checked state is not copied into
            ' ItemSet.seikiName at the next run.
            CheckSeikiName.Checked = False
            CheckSeikiName.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' When Moromoro.InFileSet returns True, ItemSet.karipath becomes the label text, which
    ''' ButtonDupCheck_Click later passes to Moromoro.ReadCsv for the master side.
    ''' </summary>
    Private Sub CheckMasterFileRead_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckMasterFileRead.CheckedChanged

        If CheckMasterFileRead.Checked = True Then
            Try
                If Moromoro.InFileSet() = True Then
                    LabelMasterFile.Text = ItemSet.karipath
                    LabelMasterFile.Visible = True
                    ComboTxtMaster.Visible = False
                    ButtonMasterDir.Enabled = False
                    ButtonMasterClear.Enabled = False
                    ' List-making only handles directory input (it tests CheckMasterFileRead), so
                    ' it is disabled while a file is chosen.
                    ButtonMasterListMake.Enabled = False
                Else
                    ' Unchecking re-enters this handler through the else branch, which restores
                    ' the directory controls that were never changed.
                    CheckMasterFileRead.Checked = False
                End If
            Catch ex As Exception
                MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        Else
            LabelMasterFile.Visible = False
            ComboTxtMaster.Visible = True
            ButtonMasterDir.Enabled = True
            ButtonMasterClear.Enabled = True
            ButtonMasterListMake.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the master file switch, without the list-make button; the label text is what
    ''' ReadCsv receives for the append side.
    ''' </summary>
    Private Sub CheckAppendFileRead_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckAppendFileRead.CheckedChanged

        If CheckAppendFileRead.Checked = True Then
            Try
                If Moromoro.InFileSet() = True Then
                    LabelAppendFile.Text = ItemSet.karipath
                    LabelAppendFile.Visible = True
                    ComboTxtAppend.Visible = False
                    ButtonAppendDir.Enabled = False
                    ButtonAppendClear.Enabled = False
                Else
                    ' Re-enters this handler through the else branch, putting the append directory
                    ' controls back.
                    CheckAppendFileRead.Checked = False
                End If
            Catch ex As Exception
                MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        Else
            LabelAppendFile.Visible = False
            ComboTxtAppend.Visible = True
            ButtonAppendDir.Enabled = True
            ButtonAppendClear.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs one full check: copy options, confirm, build the master file list from CSV or
    ''' directories, then the append list unless master-only mode is on, size the progress dialog
    ''' and show it, then show CheckList. Each early Exit Sub sits inside the Try, so the Finally
    ''' block re-enables the form and resets the cursor on those paths too.
    ''' </summary>
    Private Sub ButtonDupCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDupCheck.Click
        Dim MasterDirList As ArrayList                      '比較対象マスターディレクトリ
        Dim MasterStr As String                             '比較対象マスターディレクトリ
        Dim i As Integer
        Dim tempList1 As ArrayList
        Dim tempStr1, tempStr2 As String
        Dim j, tempInt, l As Integer
        Dim tempStr3, tempStr4 As String                    '作業用ディレクトリ
        Dim AppendDirList As ArrayList                      '比較対象追加ディレクトリ
        Dim AppendStr As String                             '比較対象追加ディレクトリ
        Dim s As Integer
        Dim tempList2 As ArrayList
        Dim tempStr5, tempStr6 As String
        Dim t, tempInt2, q As Integer
        Dim tempStr7, tempStr8 As String

        CheckListInstance = New CheckList       'チェックデータリスト画面のインスタンスを作成
        ProgressInstance = New ProgressDialog   '処理中モーダル画面のインスタンスを作成

        ' Disabled here and re-enabled only in the Finally block at the end of this method.
        Me.Enabled = False  '処理中は入力・クリック不可へ
        Me.Cursor = Cursors.WaitCursor  'マウスポインタを砂時計へ

        ' These shared lists are filled by the steps below, so results from an earlier run are
        ' cleared first.
        ItemSet.masterDir.Clear()   'マスターディレクトリ配列クリア
        ItemSet.appendDir.Clear()    '追加ディレクトリ配列クリア
        ItemSet.tempWork.Clear()    '一時出力データ配列クリア

        Moromoro.DupListClear(CheckListInstance)     'リスト内容を一度クリア

        ItemSet.StartTime = Date.Now    '処理開始時間をシステム日付にて取得

        '文字列完全一致処理の準備
        'ユーザー指定文字列削除比較が選択中か
        If CheckUserDel.Checked = True Then
            '指定文字列が空だった場合
            If txtUserDelName.Text = "" Then
                ' Setting this fires CheckUserDel_CheckedChanged, which also unchecks
                ' CheckSeikiName, so the flag copies below record both as off when the text is
                ' empty.
                CheckUserDel.Checked = False    'チェックボックスをFalseに
            Else
                ItemSet.userDelName = txtUserDelName.Text
            End If
        End If

        ' Options are copied into ItemSet before any list is built; the user-deletion reset above
        ' has to run first, or userDel and seikiName would be recorded as on with no text.
        ItemSet.littleBig = CheckSmallBig.Checked
        ItemSet.oneTwoByte = CheckOneTwoByte.Checked
        ItemSet.hiraKana = CheckHiraKana.Checked
        ItemSet.spaceDel = CheckSpaceDel.Checked
        ItemSet.numThrough = CheckNumThrough.Checked
        ItemSet.seikiName = CheckSeikiName.Checked
        ItemSet.userDel = CheckUserDel.Checked
        ItemSet.onlyMaster = CheckMasterOnly.Checked
        ItemSet.subCheck = CheckSubDir.Checked
        ItemSet.extCheck = CheckExtension.Checked

        Try
            ' Decimal.ToInt32 drops the fraction, so 2.7 becomes 2; a value outside the Int32
            ' range throws and reaches the Catch below.
            ItemSet.upDownNum = Decimal.ToInt32(NumericUpDownSikii.Value)

            '処理前確認メッセージ
            If System.Windows.Forms.MessageBox.Show("重複チェック処理を開始します。よろしいですか？", "", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Else
                MessageBox.Show("処理を終了します")
                Exit Sub    'Noで処理終了
            End If

            'マスターデータが一か所の場合、マスターデータ群として連結
            MasterStr = ComboTxtMaster.Text
            ' Entries are separated by "|", so "C:\a|D:\b" gives two directories; an empty field
            ' gives a list holding one empty string.
            MasterDirList = New ArrayList(MasterStr.Split("|"c))    'アレイリストに詰め込む

            ' File input skips the directory checks and the history update; a False return from
            ' ReadCsv ends the run before DupListMake is called.
            If CheckMasterFileRead.Checked = True Then
                'チェックボックスがチェックになってる時
                If MessageBox.Show("入力CSV内マスターデータはツール起動PC内のデータですか？", "", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    'ツール起動PC内のため、他PC内のデータ参照フラグはOFFに
                    ItemSet.anotherMaster = False
                Else
                    ItemSet.anotherMaster = True    'Noで他PC内のデータ参照フラグをON
                End If

                'CSV読込み関数を使用し、読込みしなければ終了
                If Moromoro.ReadCsv(LabelMasterFile.Text, ItemSet.anotherMaster) = False Then
                    MessageBox.Show("CSV読込み時にエラーが発生しました")   '発生メッセージ出力
                    Exit Sub    'CSVを読込めない場合終了
                End If

            Else
                'チェックボックスがチェックになってない時
                ItemSet.anotherMaster = False   'ツール起動PC内のため、他PC内のデータ参照フラグはOFFに
                'チェックされていた場合は、同一ディレクトリ内ファイルチェックを実行（計算時間最適化）
                If ItemSet.subCheck = True Then
                    '次個体との比較を減らすためのリスト作成
                    tempList1 = New ArrayList

                    '念のためマスター側をソート
                    MasterDirList.Sort()

                    ' Removes repeated paths and paths nested under an earlier one. Example after
                    ' sorting: "C:\a", "C:\a\b", "C:\ab". With i = 0, "C:\a\b" is longer, so
                    ' "C:\a" becomes "C:\a\" and equals its first 5 characters; "C:\ab" is not
                    ' longer than "C:\a\" and is kept. Index 1 is removed, leaving "C:\a" and
                    ' "C:\ab".
                    i = 0   'マスター配列Ｉ
                    ' Count is read again on every pass because entries after i are removed inside
                    ' the loop.
                    While MasterDirList.Count > i
                        tempList1.Clear()       '前の詰め込み内容をクリア
                        tempStr1 = CStr(MasterDirList.Item(i))      'マスター内一個目保存
                        For j = i + 1 To MasterDirList.Count - 1
                            '比較先があり、比較元＝比較先であれば詰め込み
                            tempStr2 = CStr(MasterDirList.Item(j))
                            If tempStr1 = tempStr2 Then
                                tempList1.Add(j)
                            ElseIf tempStr1.Length < tempStr2.Length Then   'マスター内比較元が比較先より短い長さの場合
                                ' The trailing "\" makes the prefix test stop at a directory
                                ' boundary, so a sibling such as "C:\ab" is not taken as a child
                                ' of "C:\a".
                                If Not (Strings.Right(tempStr1, 1) = "\") Then tempStr1 &= "\"   '末尾が"\"でなければ"\"を追加
                                If tempStr1 = Strings.Left(tempStr2, tempStr1.Length) Then tempList1.Add(j)
                            End If
                        Next
                        '最後から順番に外す
                        For l = tempList1.Count - 1 To 0 Step -1
                            ' Indices were added in ascending order, so removing from the last one
                            ' keeps the remaining stored indices pointing at the right items.
                            tempInt = CInt(tempList1.Item(l))
                            MasterDirList.RemoveAt(tempInt)
                        Next
                        i += 1  'マスター配列Ｉ
                    End While
                End If

                'マスター配列に入っているディレクトリの存在チェック
                For Each tempStr3 In MasterDirList
                    ' Every directory is checked before any file listing starts; a False result
                    ' ends the run before anything is gathered for this side.
                    If Moromoro.InOutCheck(tempStr3) = False Then
                        Exit Sub
                    End If
                Next

                '各マスターディレクトリ内ファイルリスト作成
                For Each tempStr4 In MasterDirList
                    ' Called once per remaining directory; with subdirectory search on, the
                    ' removal above means a nested directory is not listed a second time on its
                    ' own.
                    ItemSet.DupDirFileCheck(tempStr4)
                Next

                'コンボボックス内にディレクトリが入っていなければ入れる
                If ComboTxtMaster.FindStringExact(MasterStr) = -1 Then
                    ' The whole "|"-joined text is stored as a single history entry, which the
                    ' close handler copies into My.Settings.
                    ComboTxtMaster.Items.Add(MasterStr)
                End If
            End If

            '重複チェック処理
            ItemSet.DupListMake(True)   '重複チェック配列作成

            '進捗度画面初期化
            If ItemSet.onlyMaster = True Then   'マスターディレクトリ内のみ検索チェックボックスONの時
                ' The bar is sized by the master count in both branches; in this branch CheckList
                ' shows only the master total.
                ProgressInstance.Label5.Text = ItemSet.masterDir.Count.ToString
                'ProgressBarの最大値、最小値設定
                ProgressInstance.ProgressBar1.Minimum = 0
                ProgressInstance.ProgressBar1.Maximum = ItemSet.masterDir.Count
                ProgressInstance.Label5.Refresh()
                CheckListInstance.Label6.Text = ItemSet.masterDir.Count.ToString
            Else
                '一時出力データ配列クリア（NULLデータが残っているため）
                ItemSet.tempWork.Clear()

                '追加データが一か所の場合、追加データ群として連結
                AppendStr = ComboTxtAppend.Text
                ' Append input follows the same steps as the master side, using its own file
                ' label, flag and combo.
                AppendDirList = New ArrayList(AppendStr.Split("|"c))    'アレイリストに詰め込む

                If CheckAppendFileRead.Checked = True Then
                    'チェックボックスがチェックになってる時
                    If MessageBox.Show("入力CSV内追加データはツール起動PC内のデータですか？", "", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        'ツール起動PC内のため、他PC内のデータ参照フラグはOFFに
                        ItemSet.anotherAppend = False
                    Else
                        ItemSet.anotherAppend = True    'Noで他PC内のデータ参照フラグをON
                    End If

                    'CSV読込み関数を使用し、読込みしなければ終了
                    If Moromoro.ReadCsv(LabelAppendFile.Text, ItemSet.anotherAppend) = False Then
                        MessageBox.Show("CSV読込み時にエラーが発生しました")   '発生メッセージ出力
                        Exit Sub    'CSVを読込めない場合終了
                    End If

                Else
                    'チェックボックスがチェックになってない時
                    ItemSet.anotherAppend = False   'ツール起動PC内のため、他PC内のデータ参照フラグはOFFに
                    'チェックされていた場合は、同一ディレクトリ内ファイルチェックを実行（計算時間最適化）
                    If ItemSet.subCheck = True Then
                        '次個体との比較を減らすためのリスト作成
                        tempList2 = New ArrayList

                        '念のため追加側をソート
                        AppendDirList.Sort()

                        ' Same repeated and nested path removal as the master loop, applied to the
                        ' append directories.
                        s = 0   '作業配列Ｓ
                        While AppendDirList.Count > s
                            tempList2.Clear()       '前の詰め込み内容をクリア
                            tempStr5 = CStr(AppendDirList.Item(s))      '作業内一個目保存
                            For t = s + 1 To AppendDirList.Count - 1
                                '比較先があり、比較元＝比較先であれば詰め込み
                                tempStr6 = CStr(AppendDirList.Item(t))
                                If tempStr5 = tempStr6 Then
                                    tempList2.Add(t)
                                ElseIf tempStr5.Length < tempStr6.Length Then   '作業内比較元が比較先より短い長さの場合
                                    If Not (Strings.Right(tempStr5, 1) = "\") Then tempStr5 &= "\"   '末尾が"\"でなければ"\"を追加
                                    If tempStr5 = Strings.Left(tempStr6, tempStr5.Length) Then tempList2.Add(t)
                                End If
                            Next
                            '最後から順番に外す
                            For q = tempList2.Count - 1 To 0 Step -1
                                tempInt2 = CInt(tempList2.Item(q))
                                AppendDirList.RemoveAt(tempInt2)
                            Next
                            s += 1  '作業配列Ｓ
                        End While
                    End If

                    '追加配列に入っているディレクトリの存在チェック
                    For Each tempStr7 In AppendDirList
                        If Moromoro.InOutCheck(tempStr7) = False Then
                            Exit Sub
                        End If
                    Next

                    '各追加ディレクトリ内ファイルリスト作成
                    For Each tempStr8 In AppendDirList
                        ItemSet.DupDirFileCheck(tempStr8)
                    Next

                    'コンボボックス内にディレクトリが入っていなければ入れる
                    If ComboTxtAppend.FindStringExact(AppendStr) = -1 Then
                        ' Append history is kept in its own combo and saved to a separate settings
                        ' collection.
                        ComboTxtAppend.Items.Add(AppendStr)
                    End If

                End If

                '重複チェック配列作成
                ItemSet.DupListMake(False)  '重複チェック配列作成

                '進捗度画面初期化
                ProgressInstance.Label5.Text = ItemSet.masterDir.Count.ToString
                'ProgressBarの最大値、最小値設定
                ProgressInstance.ProgressBar1.Minimum = 0
                ' The bar maximum stays the master count even here, while Label3 in CheckList gets
                ' the append count.
                ProgressInstance.ProgressBar1.Maximum = ItemSet.masterDir.Count
                ProgressInstance.Label5.Refresh()
                CheckListInstance.Label6.Text = ItemSet.masterDir.Count.ToString
                CheckListInstance.Label3.Text = ItemSet.appendDir.Count.ToString
            End If

            ' cancelFlag is reset just before the dialog opens and read again after it closes to
            ' decide whether CheckList shows Label1.
            ProgressInstance.Cancel_Button.Visible = True
            'キャンセルフラグＯＦＦ
            ItemSet.cancelFlag = False
            'チェックリスト用処理中モーダル画面を出す
            ProgressInstance.ShowDialog()
            'チェックリスト用処理中モーダル画面解放
            ProgressInstance.Dispose()

            'キャンセルフラグの状況により違うメッセージを出す
            If ItemSet.cancelFlag = True Then
                ' Label1 is shown only when cancelFlag comes back True from the progress dialog.
                CheckListInstance.Label1.Visible = True         'キャンセルの場合
            Else
                CheckListInstance.Label1.Visible = False        '全て完了の場合
            End If

            'チェックリスト画面出力（モーダル）
            CheckListInstance.ShowDialog()
            'チェックリスト画面解放
            CheckListInstance.Dispose()

        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            ' Runs after normal completion, after any Exit Sub inside the Try, and after a caught
            ' exception.
            Me.Cursor = Cursors.Default     'マウスポインタを通常に戻す
            Me.Enabled = True               'Form入力可へ
        End Try

    End Sub

    ''' <summary>
    ''' Adds the folder picked in CheckTree to the append field, inserting "|" only when the text
    ''' does not already end with one: "C:\a" becomes "C:\a|D:\b", and "C:\a|" becomes "C:\a|D:\b".
    ''' </summary>
    Private Sub ButtonAppendDir_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAppendDir.Click

        CheckTreeInstance = New CheckTree    'CheckTreeのインスタンス生成
        CheckTreeInstance.ShowDialog()      'CheckTreeへForm遷移
        CheckTreeInstance.Dispose()         'メモリ解放

        Try
            'フォルダが選択された時（CheckTreeFormを閉じた時）
            If ItemSet.karipath <> "" Then
                '追加ディレクトリフィールド内が空だった場合
                If ComboTxtAppend.Text = "" Then
                    ' An empty field takes the path as it is, which also keeps the last-character
                    ' lookup below away from an empty string.
                    ComboTxtAppend.Text = ItemSet.karipath
                    'フィールドにデータが入っていた場合
                Else
                    ' |で終わっていた場合
                    If CStr(ComboTxtAppend.Text(ComboTxtAppend.Text.Length - 1)) = "|" Then
                        ComboTxtAppend.Text &= ItemSet.karipath
                    Else
                        ComboTxtAppend.Text &= "|" & ItemSet.karipath
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    ''' <summary>
    ''' Same as the append button but for the master field; both read the picked folder from
    ''' ItemSet.karipath after the picker closes.
    ''' </summary>
    Private Sub ButtonMasterDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonMasterDir.Click

        CheckTreeInstance = New CheckTree    'CheckTreeのインスタンス生成
        CheckTreeInstance.ShowDialog()      'CheckTreeへForm遷移
        CheckTreeInstance.Dispose()         'メモリ解放

        Try
            'フォルダが選択された時（CheckTreeFormを閉じた時）
            If ItemSet.karipath <> "" Then
                'マスターディレクトリフィールド内が空だった場合
                If ComboTxtMaster.Text = "" Then
                    ComboTxtMaster.Text = ItemSet.karipath
                    'フィールドにデータが入っていた場合
                Else
                    ' |で終わっていた場合
                    If CStr(ComboTxtMaster.Text(ComboTxtMaster.Text.Length - 1)) = "|" Then
                        ComboTxtMaster.Text &= ItemSet.karipath
                    Else
                        ComboTxtMaster.Text &= "|" & ItemSet.karipath
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    Private Sub ButtonEnd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEnd.Click
        Me.Close()  '処理を終了する
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then copies each combo's items into the matching My.Settings
    ''' collection.
    ''' </summary>
    Private Sub DupCheck_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        '処理終了確認メッセージ
        If System.Windows.Forms.MessageBox.Show("処理を終了します。よろしいですか？", "", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
            ' Cancelling the close does not skip the history copy below.
            e.Cancel = True    'Noで処理終了をキャンセル
        End If

        ' A combo with no items leaves its stored collection as it was rather than emptying it;
        ' any exception in this block is caught and not shown.
        Try
            'コンボボックス内にデータが1件以上存在するか
            If ComboTxtMaster.Items.Count > 0 Then
                'stDirMasterCollectionがコレクションのインスタンス化をしているか
                If My.Settings.stDirMasterCollection Is Nothing Then
                    'インスタンス化をしてなければインスタンス化する
                    My.Settings.stDirMasterCollection = New System.Collections.Specialized.StringCollection
                End If

                ' Clearing before refilling makes the stored collection hold exactly the combo's
                ' current items, in the same order.
                My.Settings.stDirMasterCollection.Clear()
                For i As Integer = 0 To ComboTxtMaster.Items.Count - 1
                    My.Settings.stDirMasterCollection.Add(CStr(ComboTxtMaster.Items.Item(i)))
                Next
            End If

            'コンボボックス内にデータが1件以上存在するか
            If ComboTxtAppend.Items.Count > 0 Then
                'stDirAppendCollectionがコレクションのインスタンス化をしているか
                If My.Settings.stDirAppendCollection Is Nothing Then
                    'インスタンス化をしてなければインスタンス化する
                    My.Settings.stDirAppendCollection = New System.Collections.Specialized.StringCollection
                End If

                My.Settings.stDirAppendCollection.Clear()
                For j As Integer = 0 To ComboTxtAppend.Items.Count - 1
                    My.Settings.stDirAppendCollection.Add(CStr(ComboTxtAppend.Items.Item(j)))
                Next
            End If

        Catch ex As Exception
            '例外キャッチし、エラーなく処理を終える
        End Try

    End Sub

    Private Sub ButtonAppendClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAppendClear.Click
        ComboTxtAppend.Text = ""
    End Sub

    Private Sub ButtonMasterClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMasterClear.Click
        ComboTxtMaster.Text = ""
    End Sub

    ''' <summary>
    ''' Resets the user-deletion controls and the append field, then fills both combos from the
    ''' saved collections, creating empty collections where none exist yet.
    ''' </summary>
    Private Sub DupCheck_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'チェックボックスを初期化
        CheckUserDel.Checked = False    'ユーザー指定比較チェックOFF
        ' CheckedChanged fires only when the value actually changes, so these lines set the
        ' disabled look directly instead of relying on the handler.
        LabelUserDel.ForeColor = Color.DarkGray
        txtUserDelName.BackColor = Color.WhiteSmoke
        txtUserDelName.Enabled = False
        txtUserDelName.Text = ""
        CheckSeikiName.Checked = False
        CheckSeikiName.Enabled = False

        ' Applies the master-only state at startup with the same colours as
        ' CheckMasterOnly_CheckedChanged, without touching the append buttons.
        If CheckMasterOnly.Checked = False Then
            ComboTxtAppend.Enabled = True
            ComboTxtAppend.BackColor = Color.White
        Else
            ComboTxtAppend.Text = ""
            ComboTxtAppend.Enabled = False
            ComboTxtAppend.BackColor = Color.Gray
        End If

        ' Errors while reading settings are caught silently, leaving the combos with whatever was
        ' added before the failure.
        Try
            'コンボボックス入力候補のコレクションのデータをコンボボックスのItemsにセット
            If My.Settings.stDirMasterCollection Is Nothing Then
                'stDirMasterCollectionがコレクションのインスタンス化をしているか
                My.Settings.stDirMasterCollection = New System.Collections.Specialized.StringCollection
            End If

            If Not My.Settings.stDirMasterCollection.Count = 0 Then
                For Each tempStr As String In My.Settings.stDirMasterCollection
                    ComboTxtMaster.Items.Add(tempStr)
                Next
            End If

            If My.Settings.stDirAppendCollection Is Nothing Then
                'stDirAppendCollectionがコレクションのインスタンス化をしているか
                My.Settings.stDirAppendCollection = New System.Collections.Specialized.StringCollection
            End If

            If Not My.Settings.stDirAppendCollection.Count = 0 Then
                For Each tempStr2 As String In My.Settings.stDirAppendCollection
                    ComboTxtAppend.Items.Add(tempStr2)
                Next
            End If

        Catch ex As Exception
            '例外キャッチし、エラーなく処理を終える
        End Try

    End Sub

    ''' <summary>
    ''' Builds the master file list from the directory field the same way the check run does, then
    ''' writes it through Moromoro.OutSet2 and WriteCsv2; it does nothing when the master side is
    ''' set to file input.
    ''' </summary>
    Private Sub ButtonMasterListMake_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMasterListMake.Click
        Dim masterDirList As ArrayList                      '比較対象マスターディレクトリ
        Dim masterStr As String                             '比較対象マスターディレクトリ
        Dim i As Integer
        Dim tempList2 As ArrayList
        Dim tempStr2, tempStr3 As String                    '作業用ディレクトリ
        Dim j, tempInt, l As Integer
        Dim tempStr4, tempStr5 As String

        Me.Enabled = False  '処理中は入力・クリック不可へ
        Me.Cursor = Cursors.WaitCursor  'マウスポインタを砂時計へ

        Try
            'サブディレクトリ検索の状況を設定
            ItemSet.subCheck = CheckSubDir.Checked  '更にサブディレクトリ内を検索するかを格納

            'ファイル読込み指定でない場合のみ処理
            If CheckMasterFileRead.Checked = False Then

                '一時出力データ配列クリア（NULLデータが残っているため）
                ItemSet.tempWork.Clear()

                'マスターデータが一か所の場合、マスターデータ群として連結
                masterStr = ComboTxtMaster.Text
                ' Split on "|" as in the check run, so each entry is handled as a separate
                ' directory.
                masterDirList = New ArrayList(masterStr.Split("|"c))    'アレイリストに詰め込む

                'ツール起動PC内のため、他PC内のデータ参照フラグはOFFに
                ItemSet.anotherMaster = False

                '同一ディレクトリ内ファイルチェックを実行（計算時間最適化）
                If ItemSet.subCheck = True Then
                    '次個体との比較を減らすためのリスト作成
                    tempList2 = New ArrayList

                    '念のためマスター側をソート
                    masterDirList.Sort()

                    ' Same repeated and nested path removal as in ButtonDupCheck_Click; see the
                    ' worked example there.
                    i = 0   'マスター配列Ｉ
                    While masterDirList.Count > i
                        tempList2.Clear()       '前の詰め込み内容をクリア
                        tempStr2 = CStr(masterDirList.Item(i))      'マスター内一個目保存
                        For j = i + 1 To masterDirList.Count - 1
                            '比較先があり、比較元＝比較先であれば詰め込み
                            tempStr3 = CStr(masterDirList.Item(j))
                            If tempStr2 = tempStr3 Then
                                tempList2.Add(j)
                            ElseIf tempStr2.Length < tempStr3.Length Then   'マスター内比較元が比較先より短い長さの場合
                                If Not (Strings.Right(tempStr2, 1) = "\") Then tempStr2 &= "\"   '末尾が"\"でなければ"\"を追加
                                If tempStr2 = Strings.Left(tempStr3, tempStr2.Length) Then tempList2.Add(j)
                            End If
                        Next
                        '最後から順番に外す
                        For l = tempList2.Count - 1 To 0 Step -1
                            tempInt = CInt(tempList2.Item(l))
                            masterDirList.RemoveAt(tempInt)
                        Next
                        i += 1  'マスター配列Ｉ
                    End While
                End If

                ' A False check ends the method here before any CSV is written; Finally still
                ' restores the form.
                For Each tempStr4 In masterDirList
                    If Moromoro.InOutCheck(tempStr4) = False Then
                        Exit Sub
                    End If
                Next

                '各マスターディレクトリ内ファイルリスト作成
                For Each tempStr5 In masterDirList
                    ItemSet.DupDirFileCheck(tempStr5)
                Next

                'CSV出力処理
                Try
                    ' A False result from OutSet2 ends quietly with no message; ItemSet.karipath
                    ' is used as the output path only after it returns True.
                    If Moromoro.OutSet2(Me) = True Then
                        If Moromoro.WriteCsv2(ItemSet.karipath) = True Then
                            MessageBox.Show("CSVの出力が完了しました")     'CSV出力完了メッセージ

                        Else
                            MessageBox.Show("CSV書込み時にエラーが発生しました")   'CSV書込みに失敗した際メッセージ
                            Exit Sub    'CSVを書込めない場合終了
                        End If
                    End If
                Catch ex As Exception
                    ' Rethrows the caught exception, so the outer Catch shows the error message
                    ' and Finally still runs.
                    Throw
                End Try

            End If

        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            Me.Cursor = Cursors.Default     'マウスポインタを通常に戻す
            Me.Enabled = True               'Form入力可へ
        End Try

    End Sub
End Class
