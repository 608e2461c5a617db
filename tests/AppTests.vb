''' <summary>
''' Runs the application loop and checks that closing its main form triggers a settings save.
''' </summary>
Public Class AppTests

    <Fact>
    Public Sub ClosingTheMainWindowSavesMySettings()
        Dim saved As Boolean
        AddHandler Global.My.Settings.SettingsSaving, Sub(sender, e) saved = True
        ' Closing the only open form ends Run.
        AddHandler Global.System.Windows.Forms.Application.Idle, Sub(sender, e) Global.My.Application.OpenForms(0).Close()
        Global.My.Application.Run(New String() {})
        Assert.True(saved)
    End Sub
End Class
