' Stand-in for the maker's password dialog FrmPassWord, which is not to be had: the number typed
' is mintPassWord after ShowDialog.
Namespace FrmPassWord

    Public Class FrmPassWord
        Inherits clsCommDB.StubDialog

        Public mintPassWord As Integer

        Private ReadOnly mtxtPassWord As New TextBox With {.Dock = DockStyle.Top, .UseSystemPasswordChar = True}

        Public Sub New()
            Text = "パスワード"
            Size = New Size(260, 110)
            Controls.Add(mtxtPassWord)
        End Sub

        Public Shadows Function ShowDialog() As DialogResult
            mtxtPassWord.Text = ""
            Dim result As DialogResult = ShowModal()
            mintPassWord = If(result = DialogResult.OK, CInt(Val(mtxtPassWord.Text)), 0)
            Return result
        End Function
    End Class

End Namespace
