' Part of the stand-ins for the maker's dialogs, which are not to be had: the OK and cancel
' buttons they share.
Namespace clsCommDB

    Public Class StubDialog
        Inherits Form

        Protected ReadOnly mbtnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        Protected ReadOnly mbtnCancel As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
            pnl.Controls.AddRange({mbtnCancel, mbtnOK})
            Controls.Add(pnl)
            AcceptButton = mbtnOK
            CancelButton = mbtnCancel
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
        End Sub

        ''' <summary>Shows the dialog and gives the focus back to the control that had it, as Windows
        ''' does on closing a modal dialog and Mono under X without a window manager does not.</summary>
        Protected Function ShowModal() As DialogResult
            Dim owner As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Me AndAlso f.Visible)
            Dim focused As Control = If(owner Is Nothing, Nothing, owner.ActiveControl)
            Dim result As DialogResult = MyBase.ShowDialog()
            If focused IsNot Nothing Then focused.Focus()
            Return result
        End Function
    End Class

End Namespace
