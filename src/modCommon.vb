Module modCommon
    ''' <summary>
    ''' グリッドウィンドウ (Form2) のキャプションに Form1 が入れたファイルのフルパスを返す。
    ''' </summary>
    Public Function GetFilePathFromMainCaption(ByVal frm As Form) As String
        Return frm.Text
    End Function
End Module
