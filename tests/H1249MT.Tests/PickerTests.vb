''' <summary>
''' Covers the store picker behind btnTenpo. Ticked stores become the comma list in txtTTENPO,
''' Cancel keeps the list as it was, and F12 stores that list. Code 601 is removed before each test.
''' </summary>
Public Class PickerTests
    Public Sub New()
        App.Sql("DELETE FROM t_syuzei WHERE cd = 601")
    End Sub

    <Fact>
    Public Sub TickedStoresBecomeTheList_CancelLeavesIt()
        ' Choose ticks the items whose first five characters are 305, 7 or 12. The list comes out
        ' in ascending order, "7,12,305", whatever order the codes are given in.
        Using app As New App(answer:=App.Choose(305, 7, 12))
            RecordTests.EnterCode(app, Keys.F6, "601")
            app.Ui(Sub() app.Ctl(Of Button)("btnTenpo").PerformClick())
            Assert.Equal({"報告店舗 "}, app.Dialogs)
            Assert.Equal("7,12,305", app.Text("txtTTENPO"))
            ' Cancel only on the picker. The default confirm of F12 is still answered Yes.
            app.Answer = Function(f) If(TypeOf f Is Frm店舗選択.mFrm店舗選択, DialogResult.Cancel, DialogResult.Yes)
            app.Ui(Sub() app.Ctl(Of Button)("btnTenpo").PerformClick())
            Assert.Equal("7,12,305", app.Text("txtTTENPO"))
            app.Press(Keys.F12)
            Assert.Equal("7,12,305", App.Sql("SELECT ttenpo FROM t_syuzei WHERE kaisya = 1 AND cd = 601"))
        End Using
    End Sub
End Class
