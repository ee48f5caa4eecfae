''' <summary>
''' Unit checks on ItemSet's matching rules: edit distance, the name keys built under each option,
''' grouping by threshold and by digits, marks for vanished files, append-to-master matching and
''' subfolder scanning. Most tests scan a fresh folder, build the master list with
''' DupListMake(True), run DupFileCheck2 through CheckOnly with a dialog that is never shown, and
''' then read dupCheckList.
''' </summary>
Public Class RuleTests
    Inherits TestFolder

    <Theory>
    <InlineData("abc", "abc", 0)>
    <InlineData("kitten", "sitting", 3)>
    <InlineData("", "abc", 3)>
    <InlineData("れぽーと", "れぽおと", 1)>
    Public Sub EditDistance(ByVal a As String, ByVal b As String, ByVal distance As Integer)
        ' kitten to sitting is two substitutions and one insert, giving 3; an empty string costs
        ' one insert per character; れぽーと to れぽおと is one substitution.
        Assert.Equal(distance, Moromoro.LDCheck(a, b))
    End Sub

    ''' <summary>
    ''' Each row gives a name, the options switched on and the expected key and key without digits;
    ''' with no options the data expect upper-case full-width text, no extension and kana folded to
    ''' hiragana.
    ''' </summary>
    <Theory>
    <InlineData("Report 1.txt", "", "ＲＥＰＯＲＴ　１", "ＲＥＰＯＲＴ　")>
    <InlineData("Report 1.txt", "littleBig", "Ｒｅｐｏｒｔ　１", "Ｒｅｐｏｒｔ　")>
    <InlineData("Report 1.txt", "oneTwoByte", "REPORT 1", "REPORT ")>
    <InlineData("ﾚﾎﾟｰﾄ.txt", "", "れぽーと", "れぽーと")>
    <InlineData("ﾚﾎﾟｰﾄ.txt", "hiraKana", "レポート", "レポート")>
    <InlineData("Report　1.txt", "spaceDel oneTwoByte", "REPORT1", "REPORT")>
    <InlineData("Report 1 copy.txt", "userDel", "ＲＥＰＯＲＴ　１", "ＲＥＰＯＲＴ　")>
    <InlineData("Report 12 (2).txt", "userDel seikiName", "ＲＥＰＯＲＴ　１２", "ＲＥＰＯＲＴ　")>
    <InlineData("Report 1.txt", "extCheck", "ＲＥＰＯＲＴ　１．ＴＸＴ", "ＲＥＰＯＲＴ　．ＴＸＴ")>
    Public Sub NameKeysFollowTheOptions(ByVal name As String, ByVal options As String, ByVal key As String, ByVal keyWithoutDigits As String)
        For Each optionName As String In options.Split(" "c)
            ' Option names must be public shared fields of ItemSet, since GetField returns Nothing
            ' for any other name and SetValue then throws.
            If optionName <> "" Then GetType(ItemSet).GetField(optionName).SetValue(Nothing, True)
        Next
        ' With seikiName the pattern " \(\d\)" strips " (2)" from "Report 12 (2)", leaving the
        ' digits 12 in the key; otherwise the literal " copy" is removed.
        ItemSet.userDelName = If(ItemSet.seikiName, " \(\d\)", " copy")
        ItemSet.tempWork.Add("/x/" & name)

        ItemSet.DupListMake(True)

        ' masterDir(0) holds the path, the key and the key without digits.
        Dim source() As String = CType(ItemSet.masterDir(0), String())
        Assert.Equal({"/x/" & name, key, keyWithoutDigits}, source)
    End Sub

    <Theory>
    <InlineData(False, 0)>
    <InlineData(True, 2)>
    Public Sub NamesDifferingOnlyInDigitsAreGroupedOnlyWithNumThrough(ByVal numThrough As Boolean, ByVal rowCount As Integer)
        ItemSet.numThrough = numThrough
        ItemSet.upDownNum = 1
        MakeFiles("m", "file1.txt", "file2.txt")
        ItemSet.DupDirFileCheck(Path.Combine(Root, "m"))
        ' file1 and file2 differ only in their digit, so even at threshold 1 the pair is expected
        ' only with numThrough.
        ItemSet.DupListMake(True)

        CheckOnly()

        Assert.Equal(rowCount, ItemSet.dupCheckList.Count)
    End Sub

    <Fact>
    Public Sub ThresholdZeroGroupsIdenticalKeysOnly()
        Dim dir As String = MakeFiles("m", "abc.txt", "ABC.doc", "abd.txt")
        ItemSet.DupDirFileCheck(dir)
        ItemSet.DupListMake(True)

        CheckOnly()

        ' abc.txt and ABC.doc share a key once case and extension are dropped, and abd.txt is one
        ' edit away, so it is left out at threshold 0; both sides are sorted since row order is
        ' not fixed.
        Assert.Equal({"abc.txt", "ABC.doc"}.OrderBy(Function(n) n), Rows().Select(Function(r) r(3)).OrderBy(Function(n) n))
    End Sub

    <Theory>
    <InlineData(False, "NoFile")>
    <InlineData(True, "-")>
    Public Sub RowsOfUnreadFilesShowAMarkInsteadOfDateAndSize(ByVal anotherMaster As Boolean, ByVal mark As String)
        Dim dir As String = MakeFiles("m", "abc.txt", "abc.doc")
        ItemSet.DupDirFileCheck(dir)
        ItemSet.DupListMake(True)
        ' The files are removed after the list is built, so the check cannot read their date or
        ' size.
        File.Delete(Path.Combine(dir, "abc.txt"))
        File.Delete(Path.Combine(dir, "abc.doc"))
        ItemSet.anotherMaster = anotherMaster

        CheckOnly()

        For Each row As String() In Rows()
            Assert.Equal({mark, mark}, {row(4), row(5)})
        Next
        ' The rows stay listed, and only their date and size turn into the mark.
        Assert.Equal(2, ItemSet.dupCheckList.Count)
    End Sub

    <Fact>
    Public Sub AppendFileMatchingTwoMastersIsReportedOnceUnderTheFirst()
        Dim master As String = MakeFiles("m", "abc.txt", "abc.doc")
        Dim append As String = MakeFiles("a", "ABC.txt")
        ItemSet.DupDirFileCheck(master)
        ItemSet.DupListMake(True)
        ItemSet.tempWork.Clear()
        ItemSet.DupDirFileCheck(append)
        ItemSet.DupListMake(False)
        ' The first master is read from masterDir rather than assumed, since directory order is
        ' not fixed.
        Dim first As String = CType(ItemSet.masterDir(0), String())(0)

        Using dialog As New ProgressDialog()
            ItemSet.DupFileCheck3(0, dialog)
        End Using

        ' ABC.txt matches both masters but is listed once, after the first master only.
        Assert.Equal({Path.GetFileName(first), "ABC.txt"}, Rows().Select(Function(r) r(3)))
    End Sub

    <Theory>
    <InlineData(False, 1)>
    <InlineData(True, 2)>
    Public Sub FilesOfSubfoldersAreListedOnlyWithSubCheck(ByVal subCheck As Boolean, ByVal fileCount As Integer)
        MakeFiles("m", "top.txt")
        MakeFiles(Path.Combine("m", "sub"), "inner.txt")
        ItemSet.subCheck = subCheck

        ItemSet.DupDirFileCheck(Path.Combine(Root, "m"))

        Assert.Equal(fileCount, ItemSet.tempWork.Count)
    End Sub

    <Fact>
    Public Sub FolderAndCsvChecks()
        ' InOutCheck shows no message for an existing folder, and ReadCsv returns False for a
        ' missing file after logging it.
        Assert.True(Moromoro.InOutCheck(Root))
        Assert.False(Moromoro.ReadCsv(Path.Combine(Root, "missing.csv"), False))
    End Sub

    'マスターのみの重複チェックを画面なしで実行
    Private Sub CheckOnly()
        Using dialog As New ProgressDialog()
            ' The dialog is only passed as a parameter and is never shown.
            ItemSet.DupFileCheck2(ItemSet.upDownNum, dialog)
        End Using
    End Sub
End Class
