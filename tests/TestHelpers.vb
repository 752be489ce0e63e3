''' <summary>
''' Helpers of the tests: temporary CSV files, the main window started as the program starts it,
''' and answers to the modal dialogs that the code under test opens.
''' </summary>
Module TestHelpers
    Public ReadOnly ShiftJis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

    ' A title row, a quoted field with a comma, one with doubled quotes and one with a line break.
    Public ReadOnly Sample As String = String.Join(vbCrLf, "番号,名前,備考", "1,""山田, 太郎"",""彼は""""元気""""と言った""",
                                                   "2,鈴木,""二行の" & vbCrLf & "メモ""", "3,佐藤,普通") & vbCrLf

    Public Function WriteCsv(ByVal text As String, ByVal enc As System.Text.Encoding) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "csvtest_" & Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllText(path, text, enc)
        Return path
    End Function

    ''' <summary>Shows a new main window as the program does, with these command-line arguments.</summary>
    Public Function StartMain(ParamArray args As String()) As CSViewEdit.Form1
        With CSViewEdit.My.Settings
            .IsFirstRowTitle = True
            .RecOrderAsDsp = True
            .RecentFilesNum = 5
            .RecentFiles = Nothing
        End With
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .SetValue(CSViewEdit.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args), Nothing)
        Dim main As New CSViewEdit.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Public Function OpenSample(ByVal main As CSViewEdit.Form1, ByVal enc As System.Text.Encoding) As CSViewEdit.Form2
        Dim frm As CSViewEdit.Form2 = main.OpenCsvFile(WriteCsv(Sample, enc))
        frm.Activate()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Runs action; each modal dialog that opens meanwhile gets the next answer in turn (a dialog
    ''' beyond the answers is closed). Returns a description of each dialog: its text fields.
    ''' </summary>
    Public Function Answering(ByVal action As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not handled.Contains(x))
                If f Is Nothing Then Exit Sub
                handled.Add(f)
                seen.Add(f.Text & "|" & String.Join("|", f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                                       .Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) fi.GetValue(f))))
                Dim answer As Action(Of Form) = If(seen.Count <= answers.Length, answers(seen.Count - 1), Sub(x) x.Close())
                ' Answered after the tick, so that a dialog the answer opens is answered too.
                f.BeginInvoke(Sub()
                                  Try
                                      answer(f)
                                  Catch ex As Exception
                                      failure = If(failure, ex)
                                      f.Close()
                                  End Try
                              End Sub)
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("An answer to a dialog failed", failure)
        Return seen
    End Function

    ''' <summary>An answer that clicks the dialog's button with this text (Yes, No, OK, Cancel ...).</summary>
    Public Function Click(ByVal text As String) As Action(Of Form)
        Return Sub(f) Buttons(f).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ''' <summary>An answer that types into the dialog's text box and presses OK.</summary>
    Public Function Typed(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   Controls(f).OfType(Of TextBox).First().Text = text
                   Click("OK")(f)
               End Sub
    End Function

    ''' <summary>Sends a key press to the control's window procedure, as the keyboard does.</summary>
    Public Sub PressKey(ByVal c As Control, ByVal key As Keys)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(c, New Object() {Message.Create(c.Handle, &H100, New IntPtr(key), IntPtr.Zero)})
    End Sub

    Public Function Headers(ByVal frm As CSViewEdit.Form2) As IEnumerable(Of String)
        Return frm.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)
    End Function

    ''' <summary>The grid's rows without the new-row placeholder.</summary>
    Public Function DataRows(ByVal frm As CSViewEdit.Form2) As IEnumerable(Of DataGridViewRow)
        Return frm.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
    End Function

    Public Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    Private Function Buttons(ByVal f As Form) As IEnumerable(Of Button)
        Return Controls(f).OfType(Of Button)
    End Function
End Module

''' <summary>Tests that each run in a new main window, disposed of afterwards.</summary>
Public MustInherit Class MainWindowTests
    Implements IDisposable
    Protected ReadOnly main As CSViewEdit.Form1 = StartMain()

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
    End Sub
End Class
