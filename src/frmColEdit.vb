''' <summary>
''' Lets the user reorder, add and delete the column names of a Form2 grid, then rebuilds the grid's
''' columns in that order. The caller sets pForm and then calls InitDisp, which lists each column
''' header and records its name and position in ItemsInfo. The buttons change only the list. btnOK
''' matches each list name back to an unclaimed original, copies that column's cells and attributes
''' into a new column, then removes every original column. Cancel closes without touching the grid.
''' </summary>
Public Class frmColEdit

    ''' <summary>
    ''' Must be set before InitDisp; with Nothing, InitDisp leaves the list empty and still returns
    ''' True.
    ''' </summary>
    Public pForm As Form2

    ''' <summary>
    ''' OrgIndex is the column's index at InitDisp time; blDeleted marks originals that btnOK has
    ''' not yet matched to a list entry.
    ''' </summary>
    Private Structure sItm
        Dim Name As String
        Dim OrgIndex As Integer
        Dim blDeleted As Boolean
    End Structure

    Private ItemsInfo() As sItm
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim selidx As Integer
        Dim slctxt As String
        With ListBox1
            ' With nothing selected, SelectedItem is Nothing, which VB compares as equal to "", so
            ' the click is ignored.
            If .SelectedItem <> "" Then
                selidx = .SelectedIndex

                If selidx = 0 Then Exit Sub
                slctxt = .SelectedItem
                ' The item is removed and put back one slot higher, so index 3 goes to 2, and it
                ' is reselected so repeated clicks keep moving it.
                .Items.RemoveAt(selidx)
                .Items.Insert(selidx - 1, slctxt)


                .SelectedIndex = selidx - 1

            End If
        End With
    End Sub

    Private Sub frmColEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Public Function InitDisp() As Boolean
        Dim col As DataGridViewColumn
        Dim cnt As Integer

        InitDisp = False
        ListBox1.Items.Clear()
        If pForm Is Nothing Then
            InitDisp = True
            Exit Function
        End If

        ListBox1.BeginUpdate()
        ItemsInfo = Nothing
        cnt = 0
        For Each col In pForm.DataGridView1.Columns
            ListBox1.Items.Add(col.HeaderText)
            ' The array grows by one per column, so ItemsInfo(k) describes column k of the Columns
            ' collection.
            ReDim Preserve ItemsInfo(cnt)
            ItemsInfo(cnt).blDeleted = False
            ItemsInfo(cnt).Name = col.HeaderText
            ItemsInfo(cnt).OrgIndex = cnt
            cnt += 1
        Next
        ListBox1.EndUpdate()

        InitDisp = True
    End Function

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim strInst As String

        strInst = InputBox("列名を設定してください。", "列追加")
        If strInst = "" Then Exit Sub

        ' Cancel or an empty name adds nothing. Otherwise the name goes just after the selection,
        ' so an item selected at index 2 puts the new one at 3; with nothing selected it appends.
        If Not ListBox1.SelectedIndex < 0 Then
            ListBox1.Items.Insert(ListBox1.SelectedIndex + 1, strInst)
        Else
            ListBox1.Items.Add(strInst)
        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If Not ListBox1.SelectedIndex < 0 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim selidx As Integer
        Dim slctxt As String
        With ListBox1
            If .SelectedItem <> "" Then
                selidx = .SelectedIndex

                ' The last item cannot move lower.
                If selidx = .Items.Count - 1 Then Exit Sub
                slctxt = .SelectedItem

                .Items.RemoveAt(selidx)
                .Items.Insert(selidx + 1, slctxt)

                .SelectedIndex = selidx + 1

            End If
        End With
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim j As Integer
        Dim orgIdx(ListBox1.Items.Count - 1) As Integer
        Dim newAttr(ListBox1.Items.Count - 1) As Form2.sAttributes
        Dim orgCols As New List(Of DataGridViewColumn)
        Dim col As DataGridViewTextBoxColumn

        ' When InitDisp never filled ItemsInfo, it becomes an empty array, so every list entry
        ' becomes a new empty column.
        If ItemsInfo Is Nothing Then ReDim ItemsInfo(-1)
        ' 元の列は全て削除扱いにしてから、リストに残っているものを 1 つずつ戻す。
        For j = 0 To ItemsInfo.Length - 1
            ItemsInfo(j).blDeleted = True
            ' Original columns are captured before any column is added or removed, so these
            ' references stay valid.
            orgCols.Add(pForm.DataGridView1.Columns(ItemsInfo(j).OrgIndex))
        Next
        For i = 0 To ListBox1.Items.Count - 1
            orgIdx(i) = -1
            For j = 0 To ItemsInfo.Length - 1
                ' Matching is by name against the first original not yet claimed. Two list entries
                ' "A" take the two original "A" columns in order. Deleting "Price" and adding
                ' "Price" again keeps the old data.
                If ItemsInfo(j).blDeleted And ItemsInfo(j).Name = ListBox1.Items(i) Then
                    ItemsInfo(j).blDeleted = False
                    orgIdx(i) = ItemsInfo(j).OrgIndex
                    Exit For
                End If
            Next
        Next

        ' リストの順に列を作り直し、元の列のデータを移してから元の列を外す。
        With pForm.DataGridView1
            For i = 0 To ListBox1.Items.Count - 1
                col = New DataGridViewTextBoxColumn
                col.HeaderText = ListBox1.Items(i)
                .Columns.Add(col)
                ' An index of -1 means a newly added name, which gets an empty column and default
                ' attributes.
                If orgIdx(i) >= 0 Then
                    newAttr(i) = pForm.Attributes(orgIdx(i))
                    For Each row As DataGridViewRow In .Rows
                        ' The cell is read through the original column's current Index. New
                        ' columns are appended after the originals, so those indices do not shift
                        ' while copying.
                        If Not row.IsNewRow Then row.Cells(col.Index).Value = row.Cells(orgCols(orgIdx(i)).Index).Value
                    Next
                End If
            Next
            ' Once the originals are removed, only the rebuilt columns remain, in list order.
            For Each orgCol As DataGridViewColumn In orgCols
                .Columns.Remove(orgCol)
            Next
        End With
        ' Attributes is replaced so that entry i describes new column i.
        pForm.Attributes = newAttr
        ' This marks the document as changed, so closing Form2 will ask to save.
        pForm.blChanged = True
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' All list edits are discarded and the grid is left as it was.
        Me.Close()
    End Sub
End Class
