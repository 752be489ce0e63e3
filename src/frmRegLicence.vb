' Registers a licence by checking that the typed key matches one derived from the typed address,
' then storing both in the local-machine registry, hiding the owner's registration menu item and
' closing; the agreement checkbox must be ticked first.
Imports Microsoft.Win32

Public Class frmRegLicence

    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        Dim licenseKey As String
        Dim rRegKey As RegistryKey
        Dim rMailKey As RegistryKey
        ' MakeKey runs before the agreement check, so the key is derived even when registration
        ' stops there.
        licenseKey = MakeKey(txtMailAddr.Text)

        'ソフトウェア使用条件を確認したか？
        If chkAgree.Checked = False Then
            MsgBox("配布ファイルに同梱されている「お読みください（重要）.txt」にソフトウェア使用条件が記載されていますので必ずお読みください。", MsgBoxStyle.Information)
            Return
        End If

        ' Both fields must be non-empty and the typed key must equal the derived key.
        If txtMailAddr.Text.Length > 0 And txtLicenseKey.Text.Length > 0 And licenseKey = txtLicenseKey.Text Then
            rMailKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\" & My.Settings.BRASARO_COMPANY_NAME.ToString & _
                                                            "\" & My.Settings.BRASARO_APRICATION_NAME.ToString & "\MailAddr")
            rMailKey.SetValue("string", txtMailAddr.Text)
            rMailKey.Close()
            rRegKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\" & My.Settings.BRASARO_COMPANY_NAME.ToString & _
                                                            "\" & My.Settings.BRASARO_APRICATION_NAME.ToString & "\LicenseKey")
            rRegKey.SetValue("string", txtLicenseKey.Text)
            rRegKey.Close()
            ' The owner must be a Form1; shown without an owner this gives Nothing and the next
            ' line throws.
            Dim frm As Form1 = Me.Owner
            frm.ライセンスキーの登録RToolStripMenuItem.Visible = False
            Me.Close()
        Else
            MsgBox("メールアドレス又はニックネーム等とライセンスキーを正しく設定してください。", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmRegLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MsgBox("配布ファイルに同梱されている「お読みください（重要）.txt」にソフトウェア使用条件が記載されていますので必ずお読みください。", MsgBoxStyle.Information)

        ' Enter triggers registration and Esc cancels.
        Me.AcceptButton = btnReg
        Me.CancelButton = btnCancel

    End Sub
End Class
