''' <summary>
''' Exercises the form's keyboard handling: what the code box and text boxes accept, how the
''' function bar changes while Shift is held, which keys move the focus, what F12 does while a box
''' holds a bad value, and how the settings dialog changes start-up and saving. Each test starts a
''' fresh App, sends key messages through it, then checks control texts, the recorded dialogs or the
''' table. The constructor runs before every test and removes code 601, so any test that registers
''' 601 starts without it. Opening a record and setting a box go through the RecordTests helpers
''' EnterCode and SetText.
''' </summary>
Public Class InputTests
    Public Sub New()
        App.Sql("DELETE FROM t_syuzei WHERE cd = 601")
    End Sub

    <Fact>
    Public Sub CodeBox_RefusesLetters_ZeroGivesItsMessageAndNoLookup()
        Using app As New App()
            ' Type sends one character message per character; the assert shows the code box drops
            ' "a" and "b" and keeps only the digit.
            app.Type("ab0")
            Assert.Equal("0", app.Text("txtCODE"))
            ' Leaving the code box with 0 raises the "max 5 digits" message. The mode stays free
            ' and the box stays enabled, so no record was opened.
            app.Press(Keys.Tab)
            Assert.Equal({"stubs:入力は　最大5桁 です。"}, app.Dialogs)
            Assert.Equal("フリー処理", app.Text("lbl処理区分"))
            Assert.True(app.Ctl(Of Control)("txtCODE").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TypedText_IsCappedAtTheBoxBytes_ReadingGoesToZipCutTo20Bytes_EnterMovesOn()
        Using app As New App()
            RecordTests.EnterCode(app, Keys.F6, "601")
            ' 18 single-byte digits go straight into the zip box so that the reading appended
            ' below has only two bytes of room.
            RecordTests.SetText(app, "txtHZIP", "123456789012345678")
            app.Focus("txtZEIMU")
            ' Kana typed into txtZEIMU are also appended to txtHZIP. 18 bytes plus "ｱｲ" is 20, so
            ' "ｳ" stops at the zip box, while txtZEIMU keeps all three.
            app.Type("ｱｲｳ")
            Assert.Equal("123456789012345678ｱｲ", app.Text("txtHZIP"))
            ' Only part of the kanji fit before txtZEIMU's byte cap, so the last three are
            ' dropped.
            app.Type("広島県広島市広島町廣島")
            Assert.Equal("ｱｲｳ広島県広島市広島", app.Text("txtZEIMU"))
            app.Press(Keys.Enter)
            Assert.Equal("txtHZIP", app.Form.ActiveControl.Name)
        End Using
    End Sub

    <Fact>
    Public Sub ShiftShowsTheSecondKeyPage()
        Using app As New App()
            Dim bar As Control = app.Ctl(Of Control)("CntFP")
            ' Only the key-down is sent, so the second key page stays up until the key-up below.
            ' Press would send both at once, and the page would never be seen.
            app.Send(&H100, Keys.ShiftKey)
            Assert.Equal("F1 " & vbCrLf & "担当者", bar.Controls(0).Text)
            Assert.Equal("F5 " & vbCrLf & "設定", bar.Controls(4).Text)
            app.Send(&H101, Keys.ShiftKey)
            Assert.Equal("F1" & vbCrLf & "終了", bar.Controls(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpDownPageKeys_MoveTheFocusWhileARecordIsOpen()
        Using app As New App()
            RecordTests.EnterCode(app, Keys.F6, "601")
            ' The expected names fix the order: PageDown and PageUp jump to txtGKUBN and txtZEIMU,
            ' and Up and Down step between btnTenpo and txtGKUBN.
            app.Press(Keys.PageDown)
            Assert.Equal("txtGKUBN", app.Form.ActiveControl.Name)
            app.Press(Keys.Up)
            Assert.Equal("btnTenpo", app.Form.ActiveControl.Name)
            app.Press(Keys.Down)
            Assert.Equal("txtGKUBN", app.Form.ActiveControl.Name)
            app.Press(Keys.PageUp)
            Assert.Equal("txtZEIMU", app.Form.ActiveControl.Name)
        End Using
    End Sub

    <Fact>
    Public Sub F12_WhileABoxIsInError_MovesTheFocusOnInsteadOfRunning()
        Using app As New App()
            RecordTests.EnterCode(app, Keys.F6, "601")
            app.Focus("txtGKUBN")
            ' The bad value is set without key messages, so the box's key filter cannot drop the
            ' letter.
            RecordTests.SetText(app, "txtGKUBN", "1x")
            app.Focus("txtHADDR")
            ' With a box in error, F12 asks no confirmation and writes no row. Instead, the focus
            ' ends on txtZEIMU.
            app.Press(Keys.F12)
            Assert.Empty(app.Dialogs)
            Assert.Null(App.Sql("SELECT 1 FROM t_syuzei WHERE cd = 601"))
            Assert.Equal("txtZEIMU", app.Form.ActiveControl.Name)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_StartModeAndRunCheck_ApplyAtOnceAndAreSaved()
        ' The answer fills the settings dialog: second start mode, run check cleared, then accept.
        ' Any other dialog gets No.
        Using app As New App(answer:=Function(f)
                                         If TypeOf f Is FrmH1249MT_設定 Then
                                             f.Controls.OfType(Of ComboBox).First().SelectedIndex = 1
                                             f.Controls.OfType(Of CheckBox).First().Checked = False
                                             CType(f.AcceptButton, Button).PerformClick()
                                             Return DialogResult.OK
                                         End If
                                         Return DialogResult.No
                                     End Function)
            ' F5 on the Shift page opens the settings dialog.
            app.Send(&H100, Keys.ShiftKey)
            app.Press(Keys.F5)
            app.Send(&H101, Keys.ShiftKey)
            ' F3 resets the screen, which now comes back in the start mode chosen in settings.
            app.Press(Keys.F3)
            Assert.Equal("新規処理", app.Text("lbl処理区分"))
            app.Type("601")
            app.Press(Keys.Tab, Keys.F12)
            ' Only the settings dialog was seen. Every other dialog would be answered No, so the
            ' saved row shows that F12 ran without asking once the run check was off.
            Assert.Equal(1, app.Dialogs.Count)
            Assert.NotNull(App.Sql("SELECT 1 FROM t_syuzei WHERE cd = 601"))
        End Using
        ' The second run starts from the settings file the first run left, so the chosen start
        ' mode must have been saved.
        Using app As New App(Function(ini) App.IniNow())
            Assert.Equal("新規処理", app.Text("lbl処理区分"))
            Assert.Contains("<Xml実行チェック>False</Xml実行チェック>", App.IniNow())
        End Using
    End Sub
End Class
