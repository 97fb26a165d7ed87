''' <summary>
''' Covers new, change and delete of t_syuzei rows through the mode keys, code entry and F12, plus
''' the checks that refuse a code or a save. The constructor and Dispose both delete codes 7, 601,
''' 602 and 99999, so each test starts and ends without them. InsertRow plants a row whose operator
''' and program columns differ from what a save writes. Row returns a whole record as one
''' comma-joined string, or Nothing when the row is gone. Other test classes reuse EnterCode,
''' SetText and KeyBarMessage.
''' </summary>
Public Class RecordTests
    Implements IDisposable

    Public Sub New()
        ' Clears rows that an earlier run may have left before any test runs.
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Sql("DELETE FROM t_syuzei WHERE cd IN (7, 601, 602, 99999)")
    End Sub

    Private Shared Sub InsertRow(ByVal code As Integer)
        ' Operator 9 and program id 'X' let an update show that a save rewrites both columns (1
        ' and H1249MT afterwards).
        App.Sql("INSERT INTO t_syuzei (kaisya, cd, zeimu, hname, tnmtno, pgmid) VALUES (1, @p0, '西税務署', '旧名称', 9, 'X')", code)
    End Sub

    ''' <summary>
    ''' The Tab that leaves the code box starts the lookup that opens the record in the chosen mode.
    ''' </summary>
    Friend Shared Sub EnterCode(ByVal app As App, ByVal mode As Keys, ByVal code As String)
        app.Press(mode)
        app.Focus("txtCODE")
        app.Type(code)
        app.Press(Keys.Tab)
    End Sub

    Friend Shared Sub SetText(ByVal app As App, ByVal name As String, ByVal text As String)
        ' Runs on the form's thread and sends no key messages, so key filters and byte caps do not
        ' apply.
        app.Ui(Sub() app.Form.Controls(name).Text = text)
    End Sub

    Friend Shared Function KeyBarMessage(ByVal app As App) As String
        ' The first label on the function bar holds the result message after a save.
        Return app.Ctl(Of Control)("CntFP").Controls.OfType(Of Label).First().Text
    End Function

    Private Shared Function Row(ByVal code As Integer) As Object
        ' concat_ws skips NULLs, so an empty place between commas is an empty string, not NULL.
        ' With no row, the result is Nothing.
        Return App.Sql("SELECT concat_ws(',', zeimu, hzip, haddr, furigana, hname, htel, uname, utel, ttenpo, gkubn, tnmtno, pgmid) FROM t_syuzei WHERE kaisya = 1 AND cd = @p0", code)
    End Function

    <Fact>
    Public Sub New_F12InsertsTheRecordAfterYes()
        Using app As New App()
            EnterCode(app, Keys.F6, "601")
            Assert.Equal("新規処理", app.Text("lbl処理区分"))
            Assert.False(app.Ctl(Of Control)("txtCODE").Enabled)
            For Each field In {"ZEIMU:広島東", "HZIP:730-0001", "HADDR:広島市中区1-1", "FURIGANA:ﾋﾛｼﾏ", "HNAME:広島酒店",
                               "HTEL:082-000-0001", "UNAME:本通り店", "UTEL:082-000-0002", "GKUBN:2"}
                SetText(app, "txt" & field.Split(":"c)(0), field.Split(":"c)(1))
            Next
            app.Press(Keys.F12)
            Assert.Equal({"確認:　新規登録処理　を実行してもいいですか？　"}, app.Dialogs)
            Assert.Equal("酒税報告書店舗 : 601 を新規登録しました。", KeyBarMessage(app))
            Assert.Equal("フリー処理", app.Text("lbl処理区分"))
            ' The last two columns are the operator number from the header and the program id,
            ' both written by the save.
            Assert.Equal("広島東,730-0001,広島市中区1-1,ﾋﾛｼﾏ,広島酒店,082-000-0001,本通り店,082-000-0002,,2,1,H1249MT", Row(601))
        End Using
    End Sub

    <Fact>
    Public Sub Change_KnownCodeInFreeModeShowsRecordAndStoreName_F12Updates()
        ' The store name checked below does not come from t_syuzei, which holds no name column for
        ' the store.
        InsertRow(7)
        Using app As New App()
            ' A known code typed in free mode opens the record in change mode.
            EnterCode(app, Keys.F5, "7")
            Assert.Equal("変更処理", app.Text("lbl処理区分"))
            Assert.Equal("駅前店", app.Text("lblCODENm"))
            Assert.Equal("西税務署", app.Text("txtZEIMU"))
            SetText(app, "txtHNAME", "新名称")
            SetText(app, "txtGKUBN", "5")
            app.Press(Keys.F12)
            Assert.Equal("酒税報告書店舗 : 7 を変更登録しました。", KeyBarMessage(app))
            ' Columns not set keep their inserted values. The 9 and 'X' become 1 and H1249MT.
            Assert.Equal("西税務署,,,,新名称,,,,,5,1,H1249MT", Row(7))
        End Using
    End Sub

    <Fact>
    Public Sub Delete_F12DeletesTheRow()
        InsertRow(601)
        Using app As New App()
            EnterCode(app, Keys.F8, "601")
            Assert.Equal("削除処理", app.Text("lbl処理区分"))
            app.Press(Keys.F12)
            Assert.Equal("酒税報告書店舗 : 601 を削除しました。", KeyBarMessage(app))
            Assert.Null(Row(601))
        End Using
    End Sub

    <Fact>
    Public Sub AllStoreTotal_HasNoPickerAndSavesLikeAnyCode()
        Using app As New App()
            ' The store list is filled before code 99999 is entered, to show that entering it
            ' clears the list.
            SetText(app, "txtTTENPO", "12")
            EnterCode(app, Keys.F6, "99999")
            Assert.Equal("全店合計", app.Text("lblCODENm"))
            Assert.False(app.Ctl(Of Control)("btnTenpo").Visible)
            Assert.Equal("", app.Text("txtTTENPO"))
            app.Press(Keys.F12)
            Assert.NotNull(Row(99999))
        End Using
    End Sub

    <Fact>
    Public Sub KnownCodeInNewMode_UnknownCodeInChangeMode_AreRefused()
        InsertRow(601)
        Using app As New App()
            EnterCode(app, Keys.F6, "601")
            ' A known code in new mode empties the code box and puts the refusal into the name
            ' label.
            Assert.Equal("", app.Text("txtCODE"))
            Assert.Equal("601 は登録済みです。", app.Text("lblCODENm"))
            EnterCode(app, Keys.F7, "602")
            ' Both refusals are recorded in order, and the code box stays open for another try.
            Assert.Equal({"注意:すでに酒税報告店舗は登録済みです。", "注意:酒税報告店舗は未登録です。"}, app.Dialogs)
            Assert.True(app.Ctl(Of Control)("txtCODE").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub F12_ChecksTheRowAgain_RowAddedElsewhereIsNotOverwritten()
        Using app As New App()
            EnterCode(app, Keys.F6, "602")
            ' The row appears after the record opened in new mode, so only the check at F12 can
            ' find it.
            InsertRow(602)
            SetText(app, "txtZEIMU", "東税務署")
            app.Press(Keys.F12)
            Assert.Contains("警告:すでに登録されています。" & vbCrLf & vbCrLf & "メンテナンス中に他で登録されたと思われます。", app.Dialogs)
            ' The planted tax office survives, so the typed value was not saved over it.
            Assert.StartsWith("西税務署,", CStr(Row(602)))
        End Using
    End Sub

    <Fact>
    Public Sub F12_AnsweredNo_RunsNothingAndKeepsTheRecordOpen()
        ' Every dialog, the F12 confirmation included, is answered No.
        Using app As New App(answer:=Function(f) DialogResult.No)
            EnterCode(app, Keys.F6, "601")
            app.Press(Keys.F12)
            Assert.Null(Row(601))
            Assert.Equal("新規処理", app.Text("lbl処理区分"))
            Assert.False(app.Ctl(Of Control)("txtCODE").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub F3_ResetsTheScreen_EmptyCodeKeepsTheFocus()
        Using app As New App()
            EnterCode(app, Keys.F6, "601")
            SetText(app, "txtZEIMU", "東税務署")
            ' F3 empties the boxes and enables the code box again.
            app.Press(Keys.F3)
            Assert.Equal("", app.Text("txtZEIMU"))
            Assert.True(app.Ctl(Of Control)("txtCODE").Enabled)
            ' Tab on an empty code box leaves the focus where it is.
            app.Press(Keys.Tab)
            Assert.Equal("txtCODE", app.Form.ActiveControl.Name)
        End Using
    End Sub

    <Fact>
    Public Sub ModeKeys_SetTitleAndColours()
        Using app As New App()
            ' F5 comes last, so the loop ends back in free mode. Each colour comes from clsCommDB.
            For Each mode In {New With {.Key = Keys.F6, .Title = "新規処理", .Back = clsCommDB.gcolB新規},
                              New With {.Key = Keys.F7, .Title = "変更処理", .Back = clsCommDB.gcolB変更},
                              New With {.Key = Keys.F8, .Title = "削除処理", .Back = clsCommDB.gcolB削除},
                              New With {.Key = Keys.F5, .Title = "フリー処理", .Back = clsCommDB.gcolBフリー}}
                app.Press(mode.Key)
                Assert.Equal(mode.Title, app.Text("lbl処理区分"))
                Assert.Equal(mode.Back, app.Form.BackColor)
            Next
        End Using
    End Sub
End Class
