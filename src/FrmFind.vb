''' <summary>
''' Provides a find-and-replace dialog over the owner form's DataGridView1, matching find text
''' inside cell values one cell at a time. The caller sets frmOwner and blModeReplace before the
''' dialog loads. FindNext scans from the current cell, stepping with CalcNextCell and asking
''' whether to wrap at either end, and makes the matching cell current. blFound links the calls: it
''' makes the next search step past the last match and lets Replace rewrite the current cell through
''' ReplaceCurrentCell before searching on. Replace All runs ReplaceCurrentCell on every cell,
''' reports how many cells changed, then restores the previous current cell.
''' </summary>
Public Class frmFind
    ''' <summary>
    ''' Read once in Load, so it must be set before the form is shown.
    ''' </summary>
    Public blModeReplace As Boolean
    ''' <summary>
    ''' Every search and replace reads its DataGridView1, so it must be set before any button is
    ''' used.
    ''' </summary>
    Public frmOwner As Form2

    ''' <summary>
    ''' True once a match has been made current; it gates Replace and makes the next search start
    ''' one cell further on.
    ''' </summary>
    Private blFound As Boolean = False

    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = btnFind
        CancelButton = btnCancel

        If blModeReplace = True Then
            btnReplace.Enabled = True
            btnReplaceall.Enabled = True
            txtAfter.Enabled = True
        Else
            btnReplace.Enabled = False
            btnReplaceall.Enabled = False
            txtAfter.Enabled = False
        End If

        blFound = False
        ' Even in replace mode, Replace stays disabled until FindNext finds a match.
        btnReplace.Enabled = False
        txtFind.Focus()
    End Sub
    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.Click
        FindNext()
    End Sub
    Private Sub FindNext()
        If txtFind.Text.Length <= 0 Then Exit Sub

        Dim iRow As Integer
        Dim iCol As Integer
        Dim st As String
        Dim key As String

        With frmOwner.DataGridView1
            If .CurrentCell IsNot Nothing Then
                iRow = .CurrentCell.RowIndex
                iCol = .CurrentCell.ColumnIndex

                ' After a match the current cell is the match itself, so the search first steps
                ' one cell on; without this the same cell would be found again.
                If blFound = True Then
                    If CalcNextCell(frmOwner.DataGridView1, iRow, iCol, rdDown, blFound) = False Then
                        ' CalcNextCell returns False only when the user declines to wrap, and the
                        ' dialog then closes.
                        Close()
                        Exit Sub
                    End If
                End If
            Else
                ' With no current cell the search starts at the first cell, made current so that
                ' CalcNextCell steps on from it.
                iRow = 0
                iCol = 0
                .CurrentCell = .Item(iCol, iRow)
            End If

            Do
                If frmOwner.DataGridView1.Item(iCol, iRow).Value IsNot Nothing Then
                    st = frmOwner.DataGridView1.Item(iCol, iRow).Value
                    key = txtFind.Text

                    ' With the box unchecked both sides are uppercased, so "abc" matches a cell
                    ' holding "xABCy".
                    If chkCaps.Checked = False Then
                        st = UCase(st)
                        key = UCase(key)
                    End If

                    If st.IndexOf(key) >= 0 Then
                        blFound = True
                        If blModeReplace = True Then
                            btnReplace.Enabled = True
                        End If

                        .CurrentCell = frmOwner.DataGridView1.Item(iCol, iRow)
                        Exit Do
                    End If
                End If

                ' The loop ends only on a match or a declined wrap.
                If CalcNextCell(frmOwner.DataGridView1, iRow, iCol, rdDown, blFound) = False Then
                    Close()
                    Exit Do
                End If
            Loop

        End With

    End Sub
    ''' <summary>
    ''' Moves (iRow, iCol) one cell in reading order. For example, with 3 rows and 4 columns, going
    ''' down from row 0 column 3 gives row 1 column 0, and going up from row 1 column 0 gives row 0
    ''' column 3. At the last cell going down, or the first going up, it asks whether to wrap and
    ''' returns False on No. blFound only picks the prompt: end reached after a match, not found
    ''' otherwise.
    ''' </summary>
    Private Function CalcNextCell(ByVal dvg As DataGridView, ByRef iRow As Integer, ByRef iCol As Integer, _
                                  ByVal rdDown As RadioButton, ByVal blFound As Boolean) As Boolean

        Dim blResult As Boolean = True
        Dim str As String
        If blFound = True Then
            str = "終端に達しました。"
            blFound = False
        Else
            str = "見つかりませんでした。"
        End If

        With dvg
            If .CurrentCell IsNot Nothing Then
                If rdDown.Checked = True Then       '下検索
                    If iRow = .Rows.Count - 1 And iCol = _
                    .Columns.Count - 1 Then
                        '終端に到達している場合
                        If MsgBox(str & "再度先頭から検索しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            iRow = 0
                            iCol = 0
                        Else
                            blResult = False
                        End If
                    Else
                        If iCol < .Columns.Count - 1 Then
                            iCol += 1
                        ElseIf iRow < .Rows.Count - 1 Then
                            iRow += 1
                            iCol = 0
                        End If
                    End If
                Else                                '上検索
                    If iRow = 0 And iCol = 0 Then
                        '終端に到達している場合
                        If MsgBox(str & "再度末尾から検索しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            iRow = .Rows.Count - 1
                            iCol = .Columns.Count - 1
                        Else
                            blResult = False
                        End If
                    Else
                        If iCol > 0 Then
                            iCol -= 1
                        ElseIf iRow > 0 Then
                            iRow -= 1
                            iCol = .Columns.Count - 1
                        End If
                    End If
                End If
            Else
                ' With no current cell the position resets to the first cell and True is returned
                ' without a prompt.
                iRow = 0
                iCol = 0
            End If
        End With
        Return blResult
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        If blFound = False Then Exit Sub

        If ReplaceCurrentCell() = True Then
            ' blFound is still True, so FindNext steps past this cell first; a replaced cell is
            ' not searched again even if the new text still contains the find text.
            FindNext()
        End If
    End Sub
    Private Function ReplaceCurrentCell() As Boolean
        Dim blResult As Boolean = False

        ' Empty find text, or identical find and replace text, returns False, so Replace does not
        ' advance and Replace All counts nothing.
        If txtFind.Text = txtAfter.Text Or txtFind.Text.Length <= 0 Then Exit Function

        With frmOwner.DataGridView1
            If .CurrentCell IsNot Nothing AndAlso .CurrentCell.Value IsNot Nothing Then
                Dim st As String
                Dim key As String
                st = .CurrentCell.Value
                key = txtFind.Text

                If chkCaps.Checked = False Then
                    st = UCase(st)
                    key = UCase(key)
                End If
                If st.IndexOf(key) >= 0 Then
                    If chkCaps.Checked = True Then
                        ' When case-sensitive, st is still the original text, so String.Replace
                        ' swaps every exact occurrence.
                        .CurrentCell.Value = st.Replace(key, txtAfter.Text)
                    Else
                        ' This works on the original value rather than the uppercased st, so text
                        ' outside the matches keeps its case. CompareMethod.Text matches the
                        ' uppercased key in any case, and a start of 1 with a count of -1 replaces
                        ' every occurrence.
                        .CurrentCell.Value = Replace(.CurrentCell.Value, key, txtAfter.Text, 1, -1, CompareMethod.Text)
                    End If
                    blResult = True
                End If
            End If
        End With

        Return blResult
    End Function

    Private Sub btnReplaceall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceall.Click
        Dim iCol As Integer
        Dim iRow As Integer
        Dim iCnt As Integer = 0

        With frmOwner.DataGridView1
            ' An empty grid skips the scan and goes straight to the not-found message.
            If .Columns.Count > 0 And .Rows.Count > 0 Then
                If .CurrentCell IsNot Nothing Then
                    iRow = .CurrentCell.RowIndex
                    iCol = .CurrentCell.ColumnIndex
                Else
                    iRow = 0
                    iCol = 0
                End If

                .CurrentCell = frmOwner.DataGridView1.Item(0, 0)
                ' The scan goes column by column, and each cell is made current because
                ' ReplaceCurrentCell works only on the current cell.
                For Each dvc As DataGridViewColumn In .Columns
                    For Each dvr As DataGridViewRow In .Rows
                        .CurrentCell = frmOwner.DataGridView1.Item(dvc.Index, dvr.Index)
                        If .CurrentCell.Value <> Nothing Then
                            If ReplaceCurrentCell() = True Then
                                ' iCnt counts cells, not occurrences: a cell holding three matches
                                ' adds one.
                                iCnt += 1
                            End If
                        End If
                    Next
                Next

            End If

            If iCnt > 0 Then
                MsgBox(iCnt.ToString & "個のセルを置換しました。", MsgBoxStyle.Information, "すべて置換")
            Else
                MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "すべて置換")
            End If
            ' This returns to the cell that was current before Replace All.
            .CurrentCell = frmOwner.DataGridView1.Item(iCol, iRow)
        End With

    End Sub
End Class
