''' <summary>
''' Runs the duplicate check as soon as the dialog appears, DupFileCheck2 when ItemSet.onlyMaster is
''' set and DupFileCheck3 otherwise, then closes itself even if the check threw. Cancel only raises
''' ItemSet.cancelFlag for the running loop to see.
''' </summary>
Public Class ProgressDialog

    '表示されたら重複チェックを実行し、終わったら自分を閉じる
    Private Sub ProgressDialog_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            If ItemSet.onlyMaster = True Then
                ItemSet.DupFileCheck2(ItemSet.upDownNum, Me)    'マスターディレクトリ内のみ
            Else
                ItemSet.DupFileCheck3(ItemSet.upDownNum, Me)    'マスター対追加
            End If
        Catch ex As Exception
            MessageBox.Show("予期せぬエラーが発生したため、処理を終了します" & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        Me.Close()
    End Sub

    'キャンセル押下（実行中のループが DoEvents 後に見て止まる）
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ItemSet.cancelFlag = True
    End Sub
End Class
