' Provides a settings dialog that loads saved options from My.Settings into its controls and
' writes them back when the set button is pressed. It also registers or removes a .csv file
' association under HKEY_CLASSES_ROOT. On load, the association checkbox shows whether a key named
' after the product exists with a default value. On set, that checkbox decides whether
' SetExtentionBind writes the keys or removes them.
Imports Microsoft.Win32

Public Class frmSetting
    Public frmActive As Form
    ''' <summary>
    ''' Stays False while the load handler sets the radio buttons, so the title-row notice answers
    ''' only the user's own clicks.
    ''' </summary>
    Private blMessageGO As Boolean = False

    Private description As String = "csv File"      'ファイルタイプの説明
    Private extension As String = _
    ".csv"        '関連付ける拡張子
    ''' <summary>
    ''' Used as the ProgID key name, both as the value written under the extension key and as the
    ''' root of the shell and icon keys.
    ''' </summary>
    Private fileType As String = _
    Application.ProductName    '拡張子に対応付けるファイルタイプ名（任意）

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnSet                                        'Ｅｎｔｅｒキーは設定ボタン
        Me.CancelButton = btnCancel                                     'ＥＳＣキーはキャンセルボタン

        ' Only the ten digits are allowed in the box; the count is still checked again when
        ' saving.
        txtRcntFlNum.PermitChars = New Char() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}

        With My.Settings
            If .IsFirstRowTitle = True Then                             '前回値で画面初期化
                rdWithTitle_1.Checked = True
            Else
                rdWithTitle_2.Checked = True
            End If
            If .RecOrderAsDsp Then
                rdRecordOrderDsp.Checked = True
            Else
                rdRecordOrderRec.Checked = True
            End If
            ' A stored count of zero or less, as on a first run, is replaced by 5 in both the box
            ' and the settings.
            If .RecentFilesNum > 0 Then
                txtRcntFlNum.Text = .RecentFilesNum.ToString
            Else
                txtRcntFlNum.Text = 5
                .RecentFilesNum = 5
            End If
        End With

        chkExtention.Checked = True                                     '拡張子関連付けの確認
        Dim key As RegistryKey = _
           Registry.ClassesRoot.OpenSubKey(fileType)
        If key Is Nothing Then
            chkExtention.Checked = False
        Else
            ' GetValue returns the fallback "default" when the key has no default value, so an
            ' existing but empty ProgID key counts as not associated.
            Dim name As String = DirectCast(key.GetValue("", "default"), String)
            If name = "default" Then
                chkExtention.Checked = False
            End If
            key.Close()
        End If

        blMessageGO = True
    End Sub

    ''' <summary>
    ''' キャンセルボタン処理
    ''' </summary>
    ''' <param name="sender">Object.</param>
    ''' <param name="e">Argument.</param>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    '''  設定ボタン処理
    ''' </summary>
    ''' <param name="sender">Object.</param>
    ''' <param name="e">Argument.</param>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        With My.Settings
            If rdWithTitle_1.Checked Then
                .IsFirstRowTitle = True
            Else
                .IsFirstRowTitle = False
            End If
            If rdRecordOrderDsp.Checked Then
                .RecOrderAsDsp = True
            Else
                .RecOrderAsDsp = False
            End If
            Dim recentNum As Integer
            ' TryParse fails on empty text or on overflow such as "99999999999", and 0 fails the
            ' second test; both cases store 5.
            If Integer.TryParse(txtRcntFlNum.Text, recentNum) AndAlso recentNum > 0 Then
                .RecentFilesNum = recentNum
            Else
                .RecentFilesNum = 5
            End If


        End With

        If chkExtention.Checked Then
            ' Writing the association needs rights that a user may lack; the settings above are kept.
            Try
                SetExtentionBind(True)
            Catch ex As Exception
                MsgBox("拡張子の関連付けができませんでした。" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Else
            ' Not wrapped in Try, because the release branch of SetExtentionBind catches its own
            ' errors.
            SetExtentionBind(False)
        End If

        Me.Close()
    End Sub
    
    Private Sub rdWithTitle_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdWithTitle_1.CheckedChanged
        ' The notice appears only when the caller has assigned frmActive and the load handler has
        ' finished.
        If Not frmActive Is Nothing And blMessageGO Then
            MsgBox("タイトル行の扱いは次にファイルを開くときから適用されます。" + vbCrLf + "現在開いているデータに適用したい場合は一旦閉じてから再度開き直して下さい。", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub SetExtentionBind(Optional ByVal SetOrRelease As Boolean = True)     '関連付け
        If SetOrRelease Then
            ' Both the executable path and %1 are quoted, so a path or file name containing spaces
            ' arrives as a single argument.
            Dim applicationPath As String = """" + Application.ExecutablePath + """ ""%1"""    'アプリケーションのパス
            Dim verb As String = "open"   'ほとんどの場合は"open"
            Dim verbName As String = "CSVびゅあーで開く(&O)"
            Dim Icon As String = Application.ExecutablePath
            Dim index As Integer = 0

            Dim key As Microsoft.Win32.RegistryKey
            ' The extension key's default value links .csv to the ProgID, and the keys below give
            ' its description, open verb, command and icon.
            key = Registry.ClassesRoot.CreateSubKey(extension)

            If key IsNot Nothing Then                    '拡張子に対応したファイルタイプ名を設定
                key.SetValue("", fileType)
                key.Close()
            End If
            ' CreateSubKey also opens an existing key, so registering again overwrites the same
            ' values.
            key = Registry.ClassesRoot.CreateSubKey(fileType)
            key.SetValue("", description)
            key.Close()

            'ファイルタイプに動詞を追加
            key = Registry.ClassesRoot.CreateSubKey(fileType & "\shell\" + verb)
            key.SetValue("", verbName)
            key.Close()
            key = Registry.ClassesRoot.CreateSubKey(fileType & "\shell\" + verb & "\command")
            key.SetValue("", applicationPath)
            key.Close()

            'アイコンを設定（設定値としては"アプリケーションのパス,インデックス"）
            Dim keyIcon As RegistryKey = Registry.ClassesRoot.CreateSubKey(fileType & "\DefaultIcon")
            ' The value takes the form "path,0", which selects the first icon resource in the
            ' executable.
            keyIcon.SetValue("", Icon + "," + index.ToString())
            keyIcon.Close()
        Else
            ' .csvの関連付けを解除する。
            Try
                ' Only what this application wrote goes: the shared extension key loses its default
                ' value if that names fileType, and keeps what other programs registered there.
                ' Any failure ends the release quietly.
                Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension, True)
                    If key IsNot Nothing AndAlso fileType.Equals(key.GetValue("")) Then key.DeleteValue("")
                End Using
                ' Removes the whole ProgID tree, including the shell, command and DefaultIcon
                ' subkeys written by the set branch.
                Registry.ClassesRoot.DeleteSubKeyTree(fileType)
            Catch ex As Exception
                Return
            End Try
        End If

    End Sub

End Class
