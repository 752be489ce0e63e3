''' <summary>
''' PermitChars に含まれる文字だけを入力できるテキストボックス。
''' PermitChars が空のときは何も拒否しない。Backspace などの制御文字は常に通す。
''' </summary>
Public Class MyTextBox
    Inherits TextBox

    Public Property PermitChars As Char() = New Char() {}

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' An empty or Nothing list lets every key through. Marking a key handled stops the base
        ' class from adding the character.
        If PermitChars IsNot Nothing AndAlso PermitChars.Length > 0 AndAlso _
           Not Char.IsControl(e.KeyChar) AndAlso Array.IndexOf(PermitChars, e.KeyChar) < 0 Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
End Class
