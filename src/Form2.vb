''' <summary>
''' A grid editor window for one delimited-text document. It sets blChanged on any cell edit and
''' asks on close whether to save, leaving the save itself to Form1.SaveFileAuto on the parent form.
''' It asks before deleting rows, numbers each user-added row in its row header and loads the grid
''' font from settings. Attributes holds one sAttributes per column, which frmColEdit replaces when
''' it rebuilds the columns.
''' </summary>
Public Class Form2
    Public blCsvWithTitle As Boolean
    Public Encoding As System.Text.Encoding
    Public Attributes() As sAttributes

    Public blChanged As Boolean = False
    Public blLineLimited As Boolean = False
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Set on any change to a cell value; nothing in this form clears it, and frmColEdit also
        ' sets it after rebuilding columns.
        blChanged = True
        Debug.Print("変えたね！")
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim FM1 As Form1
        Dim ret As MsgBoxResult

        Debug.Print("blChanged>>> " & blChanged.ToString)
        ' The parent is read as Form1 because saving is done by Form1.SaveFileAuto, not by this
        ' form.
        FM1 = Me.ParentForm

        If blChanged = True Then

            ret = MsgBox(GetFilePathFromMainCaption(Me) & vbCrLf & "　は変更されています。 " & vbCrLf & "保存しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)

            ' Yes activates this window and then lets Form1 save, No closes without saving, and
            ' Cancel keeps the window open.
            If ret = MsgBoxResult.Yes Then
                Me.Activate()
                FM1.SaveFileAuto()
            ElseIf ret = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub DataGridView1_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserAddedRow
        Dim rownum As Integer

        Debug.Print(DataGridView1.CurrentRow.Index.ToString)

        ' The header shows a 1-based number, so the row at index 4 is labelled "5".
        rownum = DataGridView1.CurrentRow.Index + 1

        DataGridView1.CurrentRow.HeaderCell.Value = rownum.ToString()

    End Sub

    ''' <summary>
    ''' One entry per grid column in Attributes, kept in column order; frmColEdit moves each entry
    ''' along with its column.
    ''' </summary>
    Public Structure sAttributes
        Dim blIsNum As Boolean
        Dim blDoubleQuatation As Boolean
        Dim intNumCnt As Integer
        Dim intEmpCnt As Integer
    End Structure

    Public Sub New()

        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        Dim tc As System.ComponentModel.TypeConverter
        Dim fc As System.Drawing.Font
        ' The Font type converter parses a string such as "Family, size" into a Font.
        tc = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))

        ' An empty Font setting falls back to the fixed default string.
        If My.Settings.Font.Length > 0 Then
            fc = tc.ConvertFromString(My.Settings.Font)
        Else
            fc = tc.ConvertFromString("MS UI Gothic, 9pt")
        End If

        DataGridView1.Font = fc

    End Sub

    Private Sub DataGridView1_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        Dim r As DialogResult
        r = MessageBox.Show("選択行を削除します", "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ' Only OK lets the deletion go ahead; closing the box or pressing Cancel cancels it.
        If r = DialogResult.OK Then
        Else
            e.Cancel = True
        End If


    End Sub

    Private Sub Form2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Mono's DataGridView deletes a selected row on Delete without raising UserDeletingRow, so
        ' the row is deleted here, after the same question.
        If e.KeyCode = Keys.Delete And DataGridView1.SelectedRows.Count > 0 And Not DataGridView1.IsCurrentCellInEditMode Then
            Dim row As DataGridViewRow = DataGridView1.SelectedRows(0)
            Dim ce As New DataGridViewRowCancelEventArgs(row)
            ' The key is marked handled before the new-row check, so Delete on the new-row
            ' placeholder does nothing and asks nothing.
            e.Handled = True
            If row.IsNewRow Then Exit Sub
            DataGridView1_UserDeletingRow(DataGridView1, ce)
            If Not ce.Cancel Then DataGridView1.Rows.Remove(row)
        End If
    End Sub
End Class
