''' <summary>
''' Acts as the MDI main window that reads CSV files into grid windows and writes the active one
''' back. OpenCsvFile reads the bytes and picks an encoding with DetectEncoding. It then splits the
''' text with ParseCsv and fills a new Form2, storing on it the encoding, whether the first row is a
''' title, and for each column whether every field was quoted. SaveFileAuto reads those same values
''' to rebuild the file line by line through CsvLine. Each opened path goes to the front of the
''' recent-files setting, which the File menu lists whenever it drops down.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 関連付け ("%1") やコマンドラインで渡された CSV ファイルを開く。
        For Each arg As String In My.Application.CommandLineArgs
            ' Each argument opens its own window. A path that cannot be read throws out of
            ' OpenCsvFile, since nothing here catches it.
            OpenCsvFile(arg)
        Next
    End Sub

    Private Sub 開くOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くOToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            OpenCsvFile(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' CSV ファイルを読み込み、新しいグリッドウィンドウ (Form2) に表示する。
    ''' キャプションにはファイルのフルパスを入れ、行ヘッダーにはレコード番号 (1～) を付ける。
    ''' </summary>
    Public Function OpenCsvFile(ByVal path As String) As Form2
        Dim frm As New Form2
        Dim bytes As Byte()
        Dim text As String
        Dim quoted As New List(Of List(Of Boolean))
        Dim rows As List(Of List(Of String))
        Dim colCnt As Integer = 0
        Dim i As Integer

        ' The full path becomes the caption, and SaveFileAuto writes back to whatever the caption
        ' holds, so a relative argument has to be resolved here.
        path = IO.Path.GetFullPath(path)
        bytes = File.ReadAllBytes(path)
        frm.Encoding = DetectEncoding(bytes)
        text = frm.Encoding.GetString(bytes)
        ' Encoding.GetString keeps a UTF-8 byte order mark as the character U+FEFF, which would
        ' otherwise end up at the start of the first field.
        If text.StartsWith(ChrW(&HFEFF), StringComparison.Ordinal) Then text = text.Substring(1)
        rows = ParseCsv(text, quoted)

        frm.MdiParent = Me
        frm.Text = path
        ' The title setting is read only when a file is opened. blCsvWithTitle keeps the value
        ' this window was loaded with, so saving still writes a title line after the setting
        ' changes.
        frm.blCsvWithTitle = My.Settings.IsFirstRowTitle
        ' Rows may have different field counts, so the grid gets as many columns as the longest
        ' row. For example, rows of 2, 4 and 3 fields give 4 columns, and shorter rows leave their
        ' last cells empty. An empty file gives zero columns and an empty grid.
        For Each r As List(Of String) In rows
            colCnt = Math.Max(colCnt, r.Count)
        Next

        ReDim frm.Attributes(colCnt - 1)
        With frm.DataGridView1
            .Columns.Clear()
            For i = 0 To colCnt - 1
                ' A title row shorter than the data gets numbered headers for its extra columns.
                If frm.blCsvWithTitle AndAlso i < rows(0).Count Then
                    .Columns.Add("Column" & (i + 1).ToString, rows(0)(i))
                Else
                    .Columns.Add("Column" & (i + 1).ToString, (i + 1).ToString)
                End If
                ' 列の全フィールドが " で囲まれていた列は、保存時にも囲む。
                frm.Attributes(i).blDoubleQuatation = True
                ' Rows shorter than column i are skipped, and the title row counts like any other.
                ' For example, in "a",b / "1",2 the first column is marked and the second is not.
                For Each q As List(Of Boolean) In quoted
                    If i < q.Count AndAlso Not q(i) Then frm.Attributes(i).blDoubleQuatation = False
                Next
            Next

            ' With a title row, grid row 0 holds file row 1 and is headed "1", so header numbers
            ' are record numbers, not line numbers.
            For i = If(frm.blCsvWithTitle, 1, 0) To rows.Count - 1
                Dim idx As Integer = .Rows.Add(rows(i).ToArray())
                .Rows(idx).HeaderCell.Value = (idx + 1).ToString
            Next
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        End With

        ' 読み込み中の CellValueChanged で立ったフラグを戻す。
        frm.blChanged = False
        frm.Show()
        AddRecentFile(path)
        Return frm
    End Function

    ''' <summary>
    ''' BOM 付き UTF-8、BOM なし UTF-8、それ以外は Shift_JIS とみなす。
    ''' </summary>
    Private Function DetectEncoding(ByVal bytes As Byte()) As System.Text.Encoding
        If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then
            ' Keeping the BOM flag makes the save write the preamble back, and a file without one
            ' is saved without it.
            Return New System.Text.UTF8Encoding(True)
        End If
        Try
            ' A strict decoder throws DecoderFallbackException, which is an ArgumentException, on
            ' invalid byte sequences. So bytes that are not valid UTF-8 fall back to Shift_JIS,
            ' while pure ASCII counts as UTF-8 without a BOM.
            Call New System.Text.UTF8Encoding(False, True).GetString(bytes)
            Return New System.Text.UTF8Encoding(False)
        Catch ex As ArgumentException
            Return System.Text.Encoding.GetEncoding("shift_jis")
        End Try
    End Function

    ''' <summary>
    ''' CSV テキストを行ごとのフィールドに分ける。" で囲まれたフィールドはカンマ、"" (1 つの ")、
    ''' 改行を含める。quoted には各フィールドが " で囲まれていたかを行ごとに入れる。
    ''' </summary>
    Private Function ParseCsv(ByVal text As String, ByVal quoted As List(Of List(Of Boolean))) As List(Of List(Of String))
        Dim rows As New List(Of List(Of String))
        Dim fields As New List(Of String)
        Dim flags As New List(Of Boolean)
        Dim sb As New System.Text.StringBuilder
        Dim inQuote As Boolean = False
        Dim wasQuoted As Boolean = False
        Dim i As Integer = 0
        Dim c As Char

        ' The loop runs one step past the end and treats that step as a line feed. This flushes
        ' the last field and row even without a final line break, or when the text ends inside an
        ' open quote.
        Do While i <= text.Length
            c = If(i < text.Length, text(i), ControlChars.Lf)
            ' Inside quotes every character, commas and line breaks included, is literal. A
            ' doubled quote yields one quote and skips the second; a single quote closes the
            ' field.
            If inQuote And i < text.Length Then
                If c <> """"c Then
                    sb.Append(c)
                ElseIf i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                    sb.Append(c)
                    i += 1
                Else
                    inQuote = False
                End If
            ElseIf c = """"c And sb.Length = 0 And Not wasQuoted Then
                inQuote = True
                wasQuoted = True
            ElseIf c = ","c Or c = ControlChars.Cr Or c = ControlChars.Lf Then
                fields.Add(sb.ToString)
                flags.Add(wasQuoted)
                sb.Clear()
                wasQuoted = False
                If c <> ","c Then
                    ' CR LF counts as one break, and a lone CR or LF also ends the row.
                    If c = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                    ' 最終行の改行の後ろ (ファイル末尾) は行にしない。
                    If i < text.Length Or fields.Count > 1 Or fields(0).Length > 0 Or flags(0) Then
                        rows.Add(fields)
                        quoted.Add(flags)
                    End If
                    fields = New List(Of String)
                    flags = New List(Of Boolean)
                End If
            Else
                sb.Append(c)
            End If
            i += 1
        Loop
        Return rows
    End Function

    ''' <summary>
    ''' アクティブなグリッドウィンドウを、開いたファイルへ同じ文字コードで上書き保存する。
    ''' </summary>
    Public Sub SaveFileAuto()
        Dim frm As Form2 = TryCast(Me.ActiveMdiChild, Form2)
        Dim sb As New System.Text.StringBuilder
        If frm Is Nothing Then Exit Sub

        With frm.DataGridView1
            If frm.blCsvWithTitle Then
                ' The title line is rebuilt from the header texts, so headers changed in the grid
                ' are what get saved.
                sb.Append(CsvLine(frm, .Columns.Cast(Of DataGridViewColumn).Select(Function(col) col.HeaderText)))
            End If
            ' The Rows collection follows the current sort, which gives the shown order. The
            ' new-row placeholder is never written.
            Dim rows As IEnumerable(Of DataGridViewRow) = .Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
            If Not My.Settings.RecOrderAsDsp Then
                ' レコード番号 (行ヘッダーの番号) 順
                rows = rows.OrderBy(Function(r) Val(CStr(r.HeaderCell.Value)))
            End If
            For Each r As DataGridViewRow In rows
                sb.Append(CsvLine(frm, r.Cells.Cast(Of DataGridViewCell).Select(Function(cell) CStr(cell.Value))))
            Next
        End With

        ' The loaded encoding writes its preamble only if it has one, which is how a BOM survives
        ' or stays absent.
        File.WriteAllText(GetFilePathFromMainCaption(frm), sb.ToString, frm.Encoding)
        frm.blChanged = False
    End Sub

    ''' <summary>
    ''' 1 行分のフィールドを CSV の 1 行にする。カンマ・"・改行を含むフィールドと、
    ''' 読み込み時に " で囲まれていた列は " で囲む。
    ''' </summary>
    Private Function CsvLine(ByVal frm As Form2, ByVal fields As IEnumerable(Of String)) As String
        Dim items As New List(Of String)
        For Each f As String In fields
            f = If(f, "")
            ' The column is found by the field's position. Columns beyond the loaded attributes
            ' are quoted only when their content needs it, and the title line follows the same
            ' rule.
            If (items.Count < frm.Attributes.Length AndAlso frm.Attributes(items.Count).blDoubleQuatation) OrElse _
               f.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                ' For example, 彼は"元気"と言った becomes "彼は""元気""と言った".
                f = """" & f.Replace("""", """""") & """"
            End If
            items.Add(f)
        Next
        ' Every line, the last one included, ends in CR LF, whatever line breaks the file had.
        Return String.Join(",", items) & vbCrLf
    End Function

    Private Sub 上書き保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存SToolStripMenuItem.Click
        SaveFileAuto()
    End Sub

    ''' <summary>
    ''' 最近使ったファイルの先頭に追加する (重複なし、設定の件数まで)。
    ''' </summary>
    Private Sub AddRecentFile(ByVal path As String)
        ' The new path comes first, followed by the older entries without it, up to
        ' RecentFilesNum. For example, with a limit of 2, opening a, b, a, c, a leaves a, c. With
        ' a limit of 0 or less the list still holds the newest path, though the menu then shows
        ' none.
        Dim list As New System.Collections.Specialized.StringCollection
        list.Add(path)
        If My.Settings.RecentFiles IsNot Nothing Then
            For Each p As String In My.Settings.RecentFiles
                If p <> path And list.Count < My.Settings.RecentFilesNum Then list.Add(p)
            Next
        End If
        My.Settings.RecentFiles = list
    End Sub

    Private Sub ファイルFToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ファイルFToolStripMenuItem.DropDownOpening
        最近使ったファイルToolStripMenuItem.DropDownItems.Clear()
        If My.Settings.RecentFiles IsNot Nothing Then
            For Each p As String In My.Settings.RecentFiles.Cast(Of String).Take(My.Settings.RecentFilesNum)
                最近使ったファイルToolStripMenuItem.DropDownItems.Add(p, Nothing, AddressOf RecentFile_Click)
            Next
        End If
        最近使ったファイルToolStripMenuItem.Enabled = 最近使ったファイルToolStripMenuItem.HasDropDownItems
    End Sub

    Private Sub RecentFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The item text is the path. Opening a file that is already open adds another window.
        OpenCsvFile(CType(sender, ToolStripItem).Text)
    End Sub

    Private Sub 検索FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索FToolStripMenuItem.Click, 置換RToolStripMenuItem.Click
        ' Find and replace share this handler and are told apart by the sender. The dialog is
        ' modeless and owned by the main window.
        If Not TypeOf Me.ActiveMdiChild Is Form2 Then Exit Sub
        Dim dlg As New frmFind
        dlg.blModeReplace = (sender Is 置換RToolStripMenuItem)
        dlg.frmOwner = Me.ActiveMdiChild
        dlg.Text = If(dlg.blModeReplace, "置換", "検索")
        dlg.Show(Me)
    End Sub

    Private Sub 列の編集CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列の編集CToolStripMenuItem.Click
        If Not TypeOf Me.ActiveMdiChild Is Form2 Then Exit Sub
        Dim dlg As New frmColEdit
        dlg.pForm = Me.ActiveMdiChild
        dlg.InitDisp()
        dlg.ShowDialog(Me)
    End Sub

    Private Sub 設定SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定SToolStripMenuItem.Click
        Dim dlg As New frmSetting
        ' ActiveMdiChild is Nothing when no grid window is open, since this menu item does not
        ' check for one.
        dlg.frmActive = Me.ActiveMdiChild
        dlg.ShowDialog(Me)
    End Sub

    Private Sub ライセンスキーの登録RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライセンスキーの登録RToolStripMenuItem.Click
        Dim dlg As New frmRegLicence
        dlg.ShowDialog(Me)
    End Sub
End Class
