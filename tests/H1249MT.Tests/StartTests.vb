Public Class StartTests
    <Fact>
    Public Sub Start_ShowsOperatorFromMasterInHeader()
        Using app As New App()
            Assert.Equal("H1249MT", app.Header(1))
            Assert.Equal("1", app.Header(8))
            Assert.Equal("山田 太郎", app.Header(9))
            Assert.Equal("フリー処理", app.Text("lbl処理区分"))
        End Using
    End Sub

End Class
