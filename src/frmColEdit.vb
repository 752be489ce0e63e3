Public Class frmColEdit

    Public pForm As Form2

    ''' <summary>
    ''' One entry per grid column, filled by InitDisp with its header text and its position in
    ''' pForm's column collection.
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
            ' With no selection SelectedItem is Nothing, which VB compares equal to "", so nothing
            ' moves.
            If .SelectedItem <> "" Then
                selidx = .SelectedIndex

                If selidx = 0 Then Exit Sub
                slctxt = .SelectedItem
                .Items.RemoveAt(selidx)
                .Items.Insert(selidx - 1, slctxt)


                ' Reselecting the moved item lets repeated clicks keep moving the same item.
                .SelectedIndex = selidx - 1

            End If
        End With
    End Sub

    Private Sub frmColEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter triggers OK and Esc triggers Cancel.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Returns True after loading and also when pForm is unset, in which case the list stays empty.
    ''' </summary>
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
            ReDim Preserve ItemsInfo(cnt)
            ItemsInfo(cnt).blDeleted = False
            ItemsInfo(cnt).Name = col.HeaderText
            ' OrgIndex follows collection order, so the third column gets 2.
            ItemsInfo(cnt).OrgIndex = cnt
            cnt += 1
        Next
        ListBox1.EndUpdate()

        InitDisp = True
    End Function

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim strInst As String

        strInst = InputBox("列名を設定してください。", "列追加")

        ' Inserts just after the selection, so an item selected at index 2 puts the new one at 3;
        ' with nothing selected it appends.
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

                If selidx = .Items.Count - 1 Then Exit Sub
                slctxt = .SelectedItem

                .Items.RemoveAt(selidx)
                .Items.Insert(selidx + 1, slctxt)

                .SelectedIndex = selidx + 1

            End If
        End With
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
