''' <summary>
''' Checks the find and replace dialog against the sample grid. Its rows are 1 | 山田, 太郎 |
''' 彼は"元気"と言った, then 2 | 鈴木 | a two-line memo, then 3 | 佐藤 | 普通, followed by the new-row
''' placeholder. Each test opens the dialog from its menu item through OpenFind and reads the
''' current cell through Current as a point of column and row.
''' </summary>
Public Class FindTests
    Inherits MainWindowTests
    ''' <summary>
    ''' The base class has started main before this initializer runs, so each test begins with the
    ''' sample window active.
    ''' </summary>
    Private ReadOnly frm As CSViewEdit.Form2 = OpenSample(main, ShiftJis)

    Private Function OpenFind(ByVal item As ToolStripMenuItem, ByVal key As String) As CSViewEdit.frmFind
        item.PerformClick()
        ' The dialog is modeless and owned by the main window, so the newest owned frmFind is the
        ' one just opened.
        Dim dlg As CSViewEdit.frmFind = main.OwnedForms.OfType(Of CSViewEdit.frmFind).Last()
        Assert.Same(frm, dlg.frmOwner)
        dlg.txtFind.Text = key
        Return dlg
    End Function

    Private Function Current() As Drawing.Point
        Return New Drawing.Point(frm.DataGridView1.CurrentCell.ColumnIndex, frm.DataGridView1.CurrentCell.RowIndex)
    End Function

    <Fact>
    Public Sub FindMovesToTheNextMatchDownOrUpAndAsksToWrapAtTheEnd()
        ' With no current cell, the search starts from the top.
        frm.DataGridView1.CurrentCell = Nothing
        Dim dlg As CSViewEdit.frmFind = OpenFind(main.検索FToolStripMenuItem, "田")
        Assert.False(dlg.btnReplaceall.Enabled)
        dlg.btnFind.PerformClick()
        Assert.Equal(New Drawing.Point(1, 0), Current())
        dlg.txtFind.Text = "藤"
        dlg.btnFind.PerformClick()
        Assert.Equal(New Drawing.Point(1, 2), Current())
        ' 藤 has no match after (1,2), so answering Yes wraps around and finds the same cell again.
        Dim asked As List(Of String) = Answering(Sub() dlg.btnFind.PerformClick(), Click("Yes"))
        Assert.Contains("終端に達しました。再度先頭から検索しますか？", asked.Single())
        Assert.Equal(New Drawing.Point(1, 2), Current())
        dlg.rdUp.Checked = True
        dlg.txtFind.Text = "元気"
        dlg.btnFind.PerformClick()
        Assert.Equal(New Drawing.Point(2, 0), Current())
    End Sub

    <Fact>
    Public Sub FindHonoursCaseSaysWhenNothingMatchesAndIgnoresEmptyText()
        frm.DataGridView1.Item(2, 2).Value = "Abc"
        Dim dlg As CSViewEdit.frmFind = OpenFind(main.検索FToolStripMenuItem, "")
        ' An empty search text shows no message at all.
        Assert.Empty(Answering(Sub() dlg.btnFind.PerformClick()))
        dlg.txtFind.Text = "aBC"
        dlg.btnFind.PerformClick()
        Assert.Equal(New Drawing.Point(2, 2), Current())
        frm.DataGridView1.CurrentCell = frm.DataGridView1.Item(0, 0)
        dlg = OpenFind(main.検索FToolStripMenuItem, "aBC")
        dlg.chkCaps.Checked = True
        ' With case matching on, aBC no longer matches Abc, and answering No closes the dialog.
        Dim asked As List(Of String) = Answering(Sub() dlg.btnFind.PerformClick(), Click("No"))
        Assert.Contains("見つかりませんでした。再度先頭から検索しますか？", asked.Single())
        Assert.True(dlg.IsDisposed)
    End Sub

    <Fact>
    Public Sub ReplaceReplacesTheFoundCellAndReplaceAllCountsTheCells()
        Dim dlg As CSViewEdit.frmFind = OpenFind(main.置換RToolStripMenuItem, "木")
        dlg.txtAfter.Text = "村"
        ' Replace stays disabled until a find has selected a cell.
        Assert.False(dlg.btnReplace.Enabled)
        dlg.btnFind.PerformClick()
        Assert.Equal(New Drawing.Point(1, 1), Current())
        Answering(Sub() dlg.btnReplace.PerformClick(), Click("No"))
        Assert.Equal("鈴村", frm.DataGridView1.Item(1, 1).Value)
        Assert.True(frm.blChanged)

        dlg = OpenFind(main.置換RToolStripMenuItem, "の")
        dlg.txtAfter.Text = "ノ"
        Dim asked As List(Of String) = Answering(Sub() dlg.btnReplaceall.PerformClick(), Click("OK"))
        Assert.Contains("1個のセルを置換しました。", asked.Single())
        Assert.Equal("二行ノ" & vbCrLf & "メモ", frm.DataGridView1.Item(2, 1).Value)
        ' Three data rows plus the placeholder show that replace all added no row.
        Assert.Equal(4, frm.DataGridView1.Rows.Count)

        dlg.txtFind.Text = "佐藤"
        dlg.txtAfter.Text = "佐藤"
        ' Replacing text with itself, and searching for an empty text, both report that nothing
        ' was found.
        asked = Answering(Sub() dlg.btnReplaceall.PerformClick(), Click("OK"))
        Assert.Contains("見つかりませんでした。", asked.Single())
        dlg.txtFind.Text = ""
        dlg.txtAfter.Text = "x"
        asked = Answering(Sub() dlg.btnReplaceall.PerformClick(), Click("OK"))
        Assert.Contains("見つかりませんでした。", asked.Single())

        ' Replace, with case matching, after the current cell moved to an empty cell.
        dlg = OpenFind(main.置換RToolStripMenuItem, "佐")
        dlg.txtAfter.Text = "X"
        dlg.chkCaps.Checked = True
        dlg.btnFind.PerformClick()
        frm.DataGridView1.CurrentCell = frm.DataGridView1.Item(0, 3)
        ' The found cell was left for an empty one, so the replace changes nothing.
        dlg.btnReplace.PerformClick()
        Assert.Equal("佐藤", frm.DataGridView1.Item(1, 2).Value)
    End Sub
End Class
