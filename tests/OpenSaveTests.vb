''' <summary>
''' Checks reading and writing through the main window: encoding detection and its round trip, the
''' title-row setting, per-column quoting, save order, row numbering, the prompt on closing a
''' changed window, and the recent-files list. Most tests open the sample from TestHelpers and
''' compare the saved file with it.
''' </summary>
Public Class OpenSaveTests
    Inherits MainWindowTests

    <Fact>
    Public Sub Utf8FileWithoutTitleRowSettingLoadsEveryRowAsData()
        ' This is set before opening because the title setting is read only when a file is opened.
        CSViewEdit.My.Settings.IsFirstRowTitle = False
        Dim frm As CSViewEdit.Form2 = OpenSample(main, System.Text.Encoding.UTF8)
        ' Encoding.UTF8 writes a BOM, so detection gives UTF-8, code page 65001.
        Assert.Equal(65001, frm.Encoding.CodePage)
        Assert.False(frm.blCsvWithTitle)
        Assert.Equal({"1", "2", "3"}, Headers(frm))
        Assert.Equal("番号", frm.DataGridView1.Item(0, 0).Value)
        ' The title line becomes the first data row, so the rows are numbered 1 to 4.
        Assert.Equal({"1", "2", "3", "4"}, DataRows(frm).Select(Function(r) r.HeaderCell.Value))
    End Sub

    <Fact>
    Public Sub EditedCellIsSavedInTheSameEncodingAndNothingElseChanges()
        Dim frm As CSViewEdit.Form2 = OpenSample(main, ShiftJis)
        frm.DataGridView1.Item(2, 2).Value = "変更"
        Assert.True(frm.blChanged)
        main.上書き保存SToolStripMenuItem.PerformClick()
        ' Byte equality holds because the sample quotes exactly the fields the save rules quote:
        ' the comma field, the quote field and the two-line field, but not 普通. It also shows that
        ' no BOM is added to Shift_JIS.
        Assert.Equal(ShiftJis.GetBytes(Sample.Replace("普通", "変更")), File.ReadAllBytes(frm.Text))
        Assert.False(frm.blChanged)
    End Sub

    <Fact>
    Public Sub ColumnQuotedInTheFileStaysQuoted()
        Dim path As String = WriteCsv("""a"",b" & vbCrLf & """1"",2" & vbCrLf, New System.Text.UTF8Encoding(True))
        Dim frm As CSViewEdit.Form2 = main.OpenCsvFile(path)
        frm.DataGridView1.Item(1, 0).Value = "3"
        main.SaveFileAuto()
        ' Column a was quoted on every line and stays quoted while column b stays bare, and the
        ' BOM is written back.
        Assert.Equal(New System.Text.UTF8Encoding(True).GetPreamble().Concat(System.Text.Encoding.UTF8.GetBytes("""a"",b" & vbCrLf & """1"",3" & vbCrLf)), File.ReadAllBytes(path))
    End Sub

    <Fact>
    Public Sub SortedGridSavesInShownOrderOrInRecordOrderAsSet()
        Dim frm As CSViewEdit.Form2 = OpenSample(main, ShiftJis)
        ' Sorting by 番号 in descending order shows 3, 2, 1, and with the default setting the save
        ' follows that shown order.
        frm.DataGridView1.Sort(frm.DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        main.SaveFileAuto()
        Assert.StartsWith("番号,名前,備考" & vbCrLf & "3,", File.ReadAllText(frm.Text, ShiftJis))
        CSViewEdit.My.Settings.RecOrderAsDsp = False
        main.SaveFileAuto()
        ' Ordered by row header numbers, the save gives back the sample exactly.
        Assert.Equal(Sample, File.ReadAllText(frm.Text, ShiftJis))
    End Sub

    <Fact>
    Public Sub NewRowGetsTheNextNumberAndDeletingARowAsksFirst()
        Dim frm As CSViewEdit.Form2 = OpenSample(main, ShiftJis)
        With frm.DataGridView1
            ' Typing into the placeholder row creates a row, which gets the next number, 4.
            .CurrentCell = .Item(0, 3)
            .BeginEdit(True)
            .EditingControl.Text = "9"
            .EndEdit()
            Assert.Equal("4", .Rows(3).HeaderCell.Value)
            Assert.True(frm.blChanged)

            .Rows(0).Selected = True
            Dim asked As List(Of String) = Answering(Sub() PressKey(frm.DataGridView1, Keys.Delete), Click("Cancel"))
            Assert.Contains("選択行を削除します", asked.Single())
            Assert.Equal(4, DataRows(frm).Count())
            Answering(Sub() PressKey(frm.DataGridView1, Keys.Delete), Click("OK"))
            ' Deleting row 0 leaves the others numbered 2, 3, 4 rather than renumbering them,
            ' which is what record-order saving relies on.
            Assert.Equal({"2", "3", "4"}, DataRows(frm).Select(Function(r) r.HeaderCell.Value))
        End With
    End Sub

    <Fact>
    Public Sub ClosingAChangedWindowAsksAndEachAnswerDoesWhatItSays()
        Dim frm As CSViewEdit.Form2 = OpenSample(main, ShiftJis)
        Dim path As String = frm.Text
        ' An unchanged window closes without asking.
        Assert.Empty(Answering(Sub() frm.Close()))
        Assert.True(frm.IsDisposed)

        frm = OpenSample(main, ShiftJis)
        path = frm.Text
        frm.DataGridView1.Item(2, 2).Value = "変更"
        ' Cancel on closing the main window keeps both windows open.
        Answering(Sub() main.Close(), Click("Cancel"))
        Answering(Sub() frm.Close(), Click("Cancel"))
        Assert.False(frm.IsDisposed)
        Assert.False(main.IsDisposed)
        ' No closes without saving, so the file is unchanged.
        Answering(Sub() frm.Close(), Click("No"))
        Assert.True(frm.IsDisposed)
        Assert.Equal(Sample, File.ReadAllText(path, ShiftJis))

        frm = main.OpenCsvFile(path)
        frm.DataGridView1.Item(2, 2).Value = "変更"
        ' Yes saves before closing, and the question names the file's path.
        Dim asked As List(Of String) = Answering(Sub() frm.Close(), Click("Yes"))
        Assert.True(frm.IsDisposed)
        Assert.Contains(path, asked.Single())
        Assert.Equal(Sample.Replace("普通", "変更"), File.ReadAllText(path, ShiftJis))
    End Sub

    <Fact>
    Public Sub RecentFilesListNewestFirstWithoutRepeatsUpToTheSetCountAndOpenOnClick()
        ' With a limit of 2, opening a, b, a, c, a must leave a then c. Each open moves its path
        ' to the front, and the oldest entry falls off.
        CSViewEdit.My.Settings.RecentFilesNum = 2
        Dim a As String = OpenSample(main, ShiftJis).Text
        Dim b As String = OpenSample(main, ShiftJis).Text
        main.OpenCsvFile(a)
        Dim c As String = OpenSample(main, ShiftJis).Text
        main.OpenCsvFile(a)
        main.ファイルFToolStripMenuItem.ShowDropDown()
        Dim items As ToolStripItem() = main.最近使ったファイルToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).ToArray()
        main.ファイルFToolStripMenuItem.HideDropDown()
        Assert.Equal({a, c}, items.Select(Function(i) i.Text))
        Dim count As Integer = main.MdiChildren.Length
        ' Clicking an entry opens its file in a new window.
        items(1).PerformClick()
        Assert.Equal(count + 1, main.MdiChildren.Length)
        Assert.Contains(main.MdiChildren, Function(f) f.Text = c)
    End Sub
End Class
