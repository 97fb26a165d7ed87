''' <summary>
''' Covers choosing the operator. An operator code that is not found at start makes the list come
''' back until one is picked. Shift+F1, and Home on the store button, both change the operator, and
''' the change is written to the settings file when the program ends. App.Choose(2) picks code 2 in
''' the list dialog, and later runs rebuild their settings from IniNow to check what was kept.
''' </summary>
Public Class OperatorTests
    Private Shared Function Operator999(ByVal ini As String) As String
        ' Turns the saved operator into 00999, which the start-up lookup does not find.
        Return ini.Replace("<Xml担当者>00001<", "<Xml担当者>00999<")
    End Function

    <Fact>
    Public Sub UnknownOperatorAtStart_ListComesBackUntilOneIsPicked()
        Dim lists As Integer = 0
        Using app As New App(AddressOf Operator999,
                             Function(f)
                                 lists += 1
                                 ' The first list is cancelled. A count of 2 shows the list opened
                                 ' again, and the second answer picks code 2.
                                 Return If(lists = 1, DialogResult.Cancel, App.Choose(2)(f))
                             End Function)
            Assert.Equal(2, lists)
            Assert.Equal("2", app.Header(8))
            Assert.Equal("鈴木 花子", app.Header(9))
        End Using
    End Sub

    <Fact>
    Public Sub ShiftF1_ChangesOperator_KeptInSettingsAtExit()
        Using app As New App()
            app.Answer = App.Choose(2)
            app.Send(&H100, Keys.ShiftKey)
            app.Press(Keys.F1)
            app.Send(&H101, Keys.ShiftKey)
            Assert.Equal("鈴木 花子", app.Header(9))
            ' F1 on the first key page ends the program, so the settings are written before the
            ' asserts below run.
            app.Press(Keys.F1)
        End Using
        Assert.Contains("<Xml担当者>00002</Xml担当者>", App.IniNow())
        Assert.Contains("<Xml担当Level>3</Xml担当Level>", App.IniNow())
        ' With the saved settings, the new run shows the same operator and opens no list.
        Using app As New App(Function(ini) App.IniNow())
            Assert.Equal("鈴木 花子", app.Header(9))
            Assert.Empty(app.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub HomeOnStoreButton_PickedOperatorIsCheckedAndKeptAtExit()
        Using app As New App()
            RecordTests.EnterCode(app, Keys.F6, "602")
            app.Focus("btnTenpo")
            app.Answer = App.Choose(2)
            ' Home on the store button opens the operator list.
            app.Press(Keys.Home)
            Assert.Equal("2", app.Header(8))
            Assert.Equal("鈴木 花子", app.Header(9))
            ' F3 clears the record, then F1 ends the program, which writes the settings.
            app.Press(Keys.F3, Keys.F1)
        End Using
        Assert.Contains("<Xml担当者>00002</Xml担当者>", App.IniNow())
        Assert.Contains("<Xml担当Level>3</Xml担当Level>", App.IniNow())
    End Sub
End Class
