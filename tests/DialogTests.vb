Imports Microsoft.Win32

Public Class DialogTests
    Inherits MainWindowTests

    <Fact>
    Public Sub ColumnEditorAppliesMovedAddedAndDeletedColumnsOnOkOnly()
        Dim frm As CSViewEdit.Form2 = OpenSample(main, ShiftJis)
        ' The answer selects 備考, moves it up twice, adds a column, deletes the fourth entry, 名前,
        ' adds again, and finally presses the named button.
        Dim edit As Func(Of String, Action(Of Form)) =
            Function(button) Sub(f)
                                 Dim dlg As CSViewEdit.frmColEdit = f
                                 dlg.ListBox1.SelectedIndex = 2
                                 dlg.btnUp.PerformClick()
                                 dlg.btnUp.PerformClick()
                                 dlg.btnAdd.PerformClick()
                                 dlg.ListBox1.SelectedIndex = 3
                                 dlg.btnDel.PerformClick()
                                 dlg.btnAdd.PerformClick()
                                 Controls(dlg).OfType(Of Button).Single(Function(b) b.Name = button).PerformClick()
                             End Sub
        ' The answers after edit give メモ to the first add and cancel the second. Cancel must leave
        ' the headers and the changed flag as they were, even though the editor's list was
        ' rearranged.
        Answering(Sub() main.列の編集CToolStripMenuItem.PerformClick(), edit("btnCancel"), Typed("メモ"), Click("Cancel"))
        Assert.Equal({"番号", "名前", "備考"}, Headers(frm))
        Assert.False(frm.blChanged)

        Answering(Sub() main.列の編集CToolStripMenuItem.PerformClick(), edit("btnOK"), Typed("メモ"), Click("Cancel"))
        Assert.Equal({"備考", "メモ", "番号"}, Headers(frm))
        ' Moved columns keep their cells, and the added column holds Nothing.
        Assert.Equal({"彼は""元気""と言った", Nothing, "1"}, frm.DataGridView1.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
        Assert.True(frm.blChanged)
        main.SaveFileAuto()
        ' The empty added column saves as nothing between commas, and the field containing quotes
        ' is quoted again.
        Assert.StartsWith("備考,メモ,番号" & vbCrLf & """彼は""""元気""""と言った"",,1" & vbCrLf, File.ReadAllText(frm.Text, ShiftJis))
    End Sub

    <Fact>
    Public Sub SettingsShowAndStoreTheValuesAndWriteOrRemoveTheAssociation()
        OpenSample(main, ShiftJis)
        Dim asked As List(Of String) = Answering(Sub() main.設定SToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim dlg As CSViewEdit.frmSetting = f
                ' These defaults come from StartMain: a title row and a limit of 5.
                Assert.True(dlg.rdWithTitle_1.Checked)
                Assert.Equal("5", dlg.txtRcntFlNum.Text)
                Dim press As New KeyPressEventArgs("a"c)
                ' OnKeyPress is protected, so it is called through reflection. The count box
                ' refuses a letter.
                GetType(CSViewEdit.MyTextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg.txtRcntFlNum, {press})
                Assert.True(press.Handled)
                dlg.rdWithTitle_2.Checked = True
                dlg.rdRecordOrderRec.Checked = True
                dlg.txtRcntFlNum.Text = "7"
                dlg.chkExtention.Checked = True
                dlg.btnSet.PerformClick()
            End Sub, Click("OK"))
        ' asked(0) is the settings dialog itself, so the message box it shows after saving is
        ' asked(1).
        Assert.Contains("タイトル行の扱いは次にファイルを開くときから適用されます。", asked(1))
        Assert.False(CSViewEdit.My.Settings.IsFirstRowTitle)
        Assert.False(CSViewEdit.My.Settings.RecOrderAsDsp)
        Assert.Equal(7, CSViewEdit.My.Settings.RecentFilesNum)
        ' These checks read the real HKEY_CLASSES_ROOT. The .csv default value names a file type
        ' whose open command passes the file as "%1", which Form1_Load then opens.
        Dim fileType As String = Registry.ClassesRoot.OpenSubKey(".csv").GetValue("")
        Assert.Contains("""%1""", Registry.ClassesRoot.OpenSubKey(fileType & "\shell\open\command").GetValue(""))

        Answering(Sub() main.設定SToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim dlg As CSViewEdit.frmSetting = f
                Assert.True(dlg.rdRecordOrderRec.Checked)
                Assert.True(dlg.chkExtention.Checked)
                dlg.txtRcntFlNum.Text = ""
                dlg.chkExtention.Checked = False
                dlg.btnSet.PerformClick()
            End Sub)
        ' An empty count falls back to 5, and unticking the box removes both the .csv value and
        ' the file type key.
        Assert.Equal(5, CSViewEdit.My.Settings.RecentFilesNum)
        Assert.Null(Registry.ClassesRoot.OpenSubKey(".csv").GetValue(""))
        Assert.Null(Registry.ClassesRoot.OpenSubKey(fileType))

        ' Another program's association is left as it is.
        Registry.ClassesRoot.CreateSubKey(".csv").SetValue("", "OtherApp.csv")
        Answering(Sub() main.設定SToolStripMenuItem.PerformClick(),
            Sub(f)
                Assert.False(CType(f, CSViewEdit.frmSetting).chkExtention.Checked)
                CType(f, CSViewEdit.frmSetting).btnSet.PerformClick()
            End Sub)
        Assert.Equal("OtherApp.csv", Registry.ClassesRoot.OpenSubKey(".csv").GetValue(""))
        ' Removes the key written above, so later runs start without a .csv key.
        Registry.ClassesRoot.DeleteSubKeyTree(".csv")
    End Sub

    <Fact>
    Public Sub LicenceRegistrationRepeatsTheNoteAndRefusesEveryKey()
        ' The answers go in turn to the note shown first, the dialog itself, and one message for
        ' each registration attempt.
        Dim asked As List(Of String) = Answering(Sub() main.ライセンスキーの登録RToolStripMenuItem.PerformClick(), Click("OK"),
            Sub(f)
                Dim dlg As CSViewEdit.frmRegLicence = f
                Assert.Same(main, dlg.Owner)
                dlg.txtMailAddr.Text = "user@example.com"
                dlg.txtLicenseKey.Text = "ABCD-EFGH"
                dlg.btnReg.PerformClick()
                dlg.chkAgree.Checked = True
                ' Without agreement the note appears again. With agreement, both the wrong key
                ' and, after it, the empty key are refused.
                dlg.btnReg.PerformClick()
                dlg.txtLicenseKey.Text = ""
                dlg.btnReg.PerformClick()
                dlg.btnCancel.PerformClick()
            End Sub, Click("OK"), Click("OK"), Click("OK"))
        Assert.Equal(5, asked.Count)
        Assert.Contains("お読みください", asked(0))
        Assert.Contains("お読みください", asked(2))
        Assert.Contains("ライセンスキーを正しく設定してください。", asked(3))
        Assert.Contains("ライセンスキーを正しく設定してください。", asked(4))
        ' The menu item stays available, so no attempt registered.
        Assert.True(main.ライセンスキーの登録RToolStripMenuItem.Available)
    End Sub
End Class
