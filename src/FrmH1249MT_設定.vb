''' <summary>
''' Settings dialog (F17, Shift+F5): the start mode (メンテMode) and whether F12 asks first
''' (実行チェック). OK applies them at once and puts them in the settings saved at exit.
''' </summary>
Public Class FrmH1249MT_設定
    Inherits Form

    ''' <summary>
    ''' The selected index is itself the mode number kept in gintIniメンテMode: 0 フリー, 1 新規, 2 変更, in
    ''' the order the items are added.
    ''' </summary>
    Private ReadOnly cmbメンテMode As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(130, 16), .Width = 120}
    Private ReadOnly chk実行チェック As New CheckBox With {.Text = "実行前に確認する", .Location = New Point(130, 50), .AutoSize = True}
    ''' <summary>
    ''' WithEvents is needed for the Handles clause on btnOK_Click. Because the button also carries
    ''' DialogResult.OK, the Click handler runs before the dialog closes and returns OK.
    ''' </summary>
    Private WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(90, 90)}
    Private ReadOnly btnCancel As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 90)}

    Public Sub New()
        Text = "設定"
        ClientSize = New Size(270, 125)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        cmbメンテMode.Items.AddRange({"フリー", "新規", "変更"})
        ' A stored mode with no matching item, such as 3 or 5, is shown as フリー (index 0) instead
        ' of leaving the list without a selection.
        cmbメンテMode.SelectedIndex = If(gintIniメンテMode < 3, gintIniメンテMode, 0)
        chk実行チェック.Checked = gblnIni実行chk
        Controls.AddRange({New Label With {.Text = "開始モード :", .Location = New Point(16, 19)},
                           New Label With {.Text = "実行チェック :", .Location = New Point(16, 51)},
                           cmbメンテMode, chk実行チェック, btnOK, btnCancel})
        AcceptButton = btnOK
        ' Esc and the キャンセル button close the dialog without running btnOK_Click, so neither the
        ' globals nor Xml初期設定 change.
        CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        gintIniメンテMode = cmbメンテMode.SelectedIndex
        gblnIni実行chk = chk実行チェック.Checked
        ' CStr turns the index into "0", "1" or "2" and the Boolean into "True" or "False", since
        ' each field of Xml初期設定 holds a setting as a String.
        gobjCommDB.Xml初期設定.XmlメンテMode = CStr(gintIniメンテMode)
        gobjCommDB.Xml初期設定.Xml実行チェック = CStr(gblnIni実行chk)
    End Sub

End Class
