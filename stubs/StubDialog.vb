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
    End Class

End Namespace
