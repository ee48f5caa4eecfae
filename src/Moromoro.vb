Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' File choice, folder check, CSV in and out, list set-up, trace log and edit distance used by
''' the forms and by ItemSet. CSV fields are always quoted and the file is UTF-8, so names with
''' commas or Japanese characters survive the round trip.
''' </summary>
Friend Module Moromoro
    'リストの列見出し（dupCheckList の1行と同じ並び）
    Private ReadOnly listTitle() As String = New String() {"No", "閾値", "フォルダ", "ファイル名", "更新日時", "サイズ"}
    'トレースログ書込みの排他用
    Private ReadOnly traceLock As New Object

    ''' <summary>
    ''' Lets the user choose a CSV file list with the main window's OpenFileDialog1. On OK the
    ''' file is put in karipath.
    ''' </summary>
    Public Function InFileSet() As Boolean
        Return CsvFileSet(My.Forms.DupCheck.OpenFileDialog1)
    End Function

    '重複ファイルリストの出力先指定
    Public Function OutSet(ByVal list As CheckList) As Boolean
        Return CsvFileSet(list.SaveFileDialog1)
    End Function

    'マスターデータファイルリストの出力先指定
    Public Function OutSet2(ByVal main As DupCheck) As Boolean
        Return CsvFileSet(main.SaveFileDialog1)
    End Function

    Private Function CsvFileSet(ByVal dialog As FileDialog) As Boolean
        dialog.FileName = ""
        dialog.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.Title = "CSVファイルを選択してください"
        dialog.DefaultExt = "csv"
        dialog.RestoreDirectory = True
        If dialog.ShowDialog() = DialogResult.OK Then
            karipath = dialog.FileName
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Adds each path of a file list written by WriteCsv2 to tempWork, skipping blank lines.
    ''' The another flag is kept in ItemSet by the caller, so the file is read the same way
    ''' either way.
    ''' </summary>
    Public Function ReadCsv(ByVal path As String, ByVal another As Boolean) As Boolean
        Try
            Using parser As New TextFieldParser(path, Encoding.UTF8)
                parser.SetDelimiters(",")
                parser.HasFieldsEnclosedInQuotes = True
                While Not parser.EndOfData
                    Dim fields() As String = parser.ReadFields()
                    If fields IsNot Nothing AndAlso fields(0) <> "" Then
                        tempWork.Add(fields(0))
                    End If
                End While
            End Using
            Return True
        Catch ex As Exception
            WriteTraceLog("DupCheck.Moromoro.ReadCsv" & vbTab & "Error Read" & vbTab & path, False, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the folder exists. Otherwise the folder is named in a message, an empty entry
    ''' included, and the caller stops.
    ''' </summary>
    Public Function InOutCheck(ByVal dir As String) As Boolean
        If Directory.Exists(dir) Then
            Return True
        End If
        MessageBox.Show("ディレクトリが存在しません" & vbNewLine & vbNewLine & "「" & dir & "」")
        Return False
    End Function

    'リスト内容をクリア
    Public Sub DupListClear(ByVal list As CheckList)
        list.ListView1.Clear()
    End Sub

    ''' <summary>
    ''' Shows ListView1 as details with one column per dupCheckList position, sized to the rows and
    ''' never narrower than the title.
    ''' </summary>
    Public Sub DupListSet(ByVal list As CheckList)
        list.ListView1.View = View.Details
        For Each title As String In listTitle
            list.ListView1.Columns.Add(title)
        Next
        list.ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        '見出しが隠れないよう、見出しより狭い列は見出し幅に合わせる
        For Each column As ColumnHeader In list.ListView1.Columns
            column.Width = Math.Max(column.Width, TextRenderer.MeasureText(column.Text, list.ListView1.Font).Width + 12)
        Next
    End Sub

    ''' <summary>
    ''' Writes the title line and every row of ListView1. A write error is logged and shown here,
    ''' since the caller stops silently on False.
    ''' </summary>
    Public Function WriteCsv(ByVal path As String, ByVal list As CheckList) As Boolean
        Try
            Using writer As New StreamWriter(path, False, Encoding.UTF8)
                writer.WriteLine(CsvLine(listTitle))
                For Each item As ListViewItem In list.ListView1.Items
                    Dim fields(listTitle.Length - 1) As String
                    For i As Integer = 0 To fields.Length - 1
                        fields(i) = item.SubItems(i).Text
                    Next
                    writer.WriteLine(CsvLine(fields))
                Next
            End Using
            Return True
        Catch ex As Exception
            WriteTraceLog("DupCheck.Moromoro.WriteCsv" & vbTab & "Error Write" & vbTab & path, False, ex)
            MessageBox.Show("CSV書込み時にエラーが発生しました")
            Return False
        End Try
    End Function

    'スキャン済みの tempWork を1行1パスで出力（ReadCsv で読み戻せる形）
    Public Function WriteCsv2(ByVal path As String) As Boolean
        Try
            Using writer As New StreamWriter(path, False, Encoding.UTF8)
                For Each filePath As String In tempWork
                    writer.WriteLine(CsvLine(New String() {filePath}))
                Next
            End Using
            Return True
        Catch ex As Exception
            WriteTraceLog("DupCheck.Moromoro.WriteCsv2" & vbTab & "Error Write" & vbTab & path, False, ex)
            Return False
        End Try
    End Function

    '各項目を二重引用符で囲み（中の引用符は二重に）カンマでつなぐ
    Private Function CsvLine(ByVal fields() As String) As String
        Dim quoted(fields.Length - 1) As String
        For i As Integer = 0 To fields.Length - 1
            quoted(i) = """" & fields(i).Replace("""", """""") & """"
        Next
        Return Join(quoted, ",")
    End Function

    ''' <summary>
    ''' Appends one line to TraceLog.txt beside the program. Parallel.For bodies call this from
    ''' several threads, so the writes are serialised.
    ''' </summary>
    Public Sub WriteTraceLog(ByVal message As String, ByVal normal As Boolean, ByVal ex As Exception)
        Dim line As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & If(normal, "Normal", "Error") & vbTab & message
        If ex IsNot Nothing Then
            line &= vbTab & ex.Message
        End If
        SyncLock traceLock
            File.AppendAllText(Path.Combine(Application.StartupPath, "TraceLog.txt"), line & vbNewLine, Encoding.UTF8)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Levenshtein edit distance: insert, delete and substitute each cost 1.
    ''' </summary>
    Public Function LDCheck(ByVal a As String, ByVal b As String) As Integer
        Dim d(a.Length, b.Length) As Integer
        For i As Integer = 0 To a.Length
            d(i, 0) = i
        Next
        For j As Integer = 0 To b.Length
            d(0, j) = j
        Next
        For i As Integer = 1 To a.Length
            For j As Integer = 1 To b.Length
                Dim cost As Integer = If(a(i - 1) = b(j - 1), 0, 1)
                d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + cost)
            Next
        Next
        Return d(a.Length, b.Length)
    End Function
End Module
