''' <summary>
''' End-to-end checks drive ItemSet through the same scan, list-building and ProgressDialog steps as
''' the screens, then read dupCheckList rows, whose columns are No, threshold mark, folder, file
''' name, date and size. Other tests write CSVs through Moromoro and read them back, work
''' CheckList's check box and CheckTree's folder picking, and look for trace log lines. ShowList
''' seeds three fixed rows into dupCheckList before showing a CheckList, so those tests need no
''' files on disk.
''' </summary>
Public Class JobTests
    Inherits TestFolder

    <Fact>
    Public Sub DuplicateCheckOfMasterFoldersGroupsLookAlikeNames()
        Dim dir As String = MakeFiles("m", "Report 1.txt", "report2.txt", "ﾚﾎﾟｰﾄ.txt", "れぽーと.doc")
        ' 3001 zero bytes make this the only file that is not empty, so it alone is expected to
        ' show "2 KB" below.
        File.WriteAllBytes(Path.Combine(dir, "レポート.txt"), New Byte(3000) {})

        RunCheck(dir)

        Dim found As List(Of String()) = Rows()
        ' The three kana spellings are expected to form the one group, while "Report 1.txt" and
        ' "report2.txt" stay out at threshold 0.
        Assert.Equal(3, found.Count)
        ' The first row of a group carries "-" in the threshold column, and later rows carry their
        ' distance to it.
        Assert.Equal("-", found(0)(1))
        Dim names As New List(Of String)
        For Each row As String() In found
            names.Add(row(3))
            Assert.Equal("1", row(0))
            Assert.Equal(dir, row(2))
            ' The date is compared in DateTime.ToString's current-culture form.
            Assert.Equal(File.GetLastWriteTime(Path.Combine(dir, row(3))).ToString(), row(4))
            Assert.Equal(If(row(3) = "レポート.txt", "2 KB", "0 KB"), row(5))
        Next
        Assert.Equal({"0", "0"}, {found(1)(1), found(2)(1)})
        ' Only the first row's place is fixed, so the names are compared as a set after an ordinal
        ' sort.
        names.Sort(StringComparer.Ordinal)
        Assert.Equal({"れぽーと.doc", "レポート.txt", "ﾚﾎﾟｰﾄ.txt"}, names.ToArray())
    End Sub

    <Fact>
    Public Sub DuplicateCheckOfMasterAgainstAppendListsMatchingAppendFiles()
        Dim master As String = MakeFiles("m", "Report 1.txt", "other.txt")
        Dim append As String = MakeFiles("a", "REPORT 1.txt", "zzz.txt")

        ' Given an append folder, RunCheck leaves onlyMaster False, so the dialog runs
        ' DupFileCheck3.
        RunCheck(master, append)

        Dim found As List(Of String()) = Rows()
        ' Case is folded by default, so "REPORT 1.txt" matches, while "other.txt" and "zzz.txt"
        ' match nothing and give no row.
        Assert.Equal(2, found.Count)
        Assert.Equal({"1", "-", master, "Report 1.txt"}, found(0).Take(4))
        ' The master row comes first with "-" and the append row follows with distance 0.
        Assert.Equal({"1", "0", append, "REPORT 1.txt"}, found(1).Take(4))
    End Sub

    <Fact>
    Public Sub MasterFileListWrittenToCsvReadsBackTheSamePaths()
        ' A comma and quote marks in a name test CsvLine's quoting against TextFieldParser's
        ' reading.
        Dim dir As String = MakeFiles("m", "a,b ""q"".txt", "レポート.txt", "plain.txt")
        ItemSet.DupDirFileCheck(dir)
        ' Copied before tempWork is cleared below, so the read-back is compared with the scanned
        ' order.
        Dim scanned As New List(Of String)(ItemSet.tempWork.Cast(Of String)())
        Dim csv As String = Path.Combine(Root, "list.csv")

        Assert.True(Moromoro.WriteCsv2(csv))
        ItemSet.tempWork.Clear()
        Assert.True(Moromoro.ReadCsv(csv, False))

        Assert.Equal(scanned, ItemSet.tempWork.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub DuplicateListShownIsWrittenToCsv()
        Using list As CheckList = ShowList()
            Assert.Equal(6, list.ListView1.Columns.Count)
            ' Row 1 keeps the comma inside its name column instead of splitting it.
            Assert.Equal("/m/a,b.txt", list.ListView1.Items(1).SubItems(2).Text & "/" & list.ListView1.Items(1).SubItems(3).Text)
            Dim csv As String = Path.Combine(Root, "dup.csv")

            Assert.True(Moromoro.WriteCsv(csv, list))

            ' Every field, the title line included, is quoted, so the comma in "a,b.txt" stays
            ' inside its quotes.
            Assert.Equal({"""No"",""閾値"",""フォルダ"",""ファイル名"",""更新日時"",""サイズ""",
                          """1"",""-"",""/m"",""a.txt"",""d"",""0 KB""",
                          """1"",""0"",""/m"",""a,b.txt"",""d"",""0 KB""",
                          """1"",""1"",""/m"",""ab.txt"",""d"",""0 KB"""}, File.ReadAllLines(csv))
        End Using
    End Sub

    <Fact>
    Public Sub ThresholdZeroBoxTicksOnlyRowsWithDistanceZero()
        Using list As CheckList = ShowList()
            list.CheckBox2.Checked = True
            ' Only row 1 has threshold "0", so the "-" row and the distance-1 row stay unticked,
            ' and unticking the box clears every row.
            Assert.Equal({False, True, False}, list.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Checked))
            list.CheckBox2.Checked = False
            Assert.Equal({False, False, False}, list.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub FolderPickerGivesCheckedFoldersParentFirst()
        Using tree As New CheckTree()
            Dim a As TreeNode = tree.treeMain.Nodes.Add("A")
            Dim b As TreeNode = a.Nodes.Add("B")
            a.Nodes.Add("C")
            a.Checked = True
            b.Checked = True
            ' Cleared so the result holds only what NodeCheck adds.
            ItemSet.karipath = ""

            For Each node As TreeNode In tree.treeMain.Nodes
                tree.NodeCheck(node)
            Next

            ' C is unchecked and left out, and the checked paths are joined by "|" with the parent
            ' before its child.
            Assert.Equal("A|A\B", ItemSet.karipath)
            '固定ドライブは localdrive の画像（ilMain の3番）
            Assert.Equal(3, tree.GetDriveIndex(New DriveInfo("/")))
        End Using
    End Sub

    <Fact>
    Public Sub TraceLogAppendsMessageAndExceptionText()
        Dim log As String = Path.Combine(Application.StartupPath, "TraceLog.txt")
        ' A fresh GUID picks out this test's lines, since the log is only ever appended to and
        ' keeps lines from earlier runs.
        Dim marker As String = Guid.NewGuid().ToString()

        Moromoro.WriteTraceLog("Delete" & vbTab & marker, True, Nothing)
        Moromoro.WriteTraceLog("Error Del" & vbTab & marker, False, New IOException("boom"))

        Dim lines() As String = File.ReadAllLines(log).Where(Function(l) l.Contains(marker)).ToArray()
        Assert.Equal(2, lines.Length)
        ' EndsWith skips the leading timestamp and the Normal or Error field.
        Assert.EndsWith("Delete" & vbTab & marker, lines(0))
        Assert.EndsWith("Error Del" & vbTab & marker & vbTab & "boom", lines(1))
    End Sub

    '3行の重複リストを表示した CheckList（Shown で行と列が入る）
    Private Function ShowList() As CheckList
        ItemSet.dupCheckList.Add(New String() {"1", "-", "/m", "a.txt", "d", "0 KB"})
        ItemSet.dupCheckList.Add(New String() {"1", "0", "/m", "a,b.txt", "d", "0 KB"})
        ItemSet.dupCheckList.Add(New String() {"1", "1", "/m", "ab.txt", "d", "0 KB"})
        Dim list As New CheckList()
        list.Show()
        Application.DoEvents()
        ' Three rows mean the Shown handler has already copied dupCheckList into the ListView.
        Assert.Equal(3, list.ListView1.Items.Count)
        Return list
    End Function
End Class
