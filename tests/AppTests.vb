''' <summary>
''' Runs the application with no arguments, closes its first open form once the message loop goes
''' idle, and checks that settings are saved on exit.
''' </summary>
Public Class AppTests

    <Fact>
    Public Sub RunOpensMainFormAndSavesSettingsOnExit()
        Dim saved = False
        Dim closeMainForm As EventHandler =
            Sub()
                ' Unhooked first so that the close runs only once.
                RemoveHandler Application.Idle, closeMainForm
                AddHandler My.Settings.SettingsSaving, Sub() saved = True
                My.Application.OpenForms(0).Close()
            End Sub
        AddHandler Application.Idle, closeMainForm
        My.Application.Run(New String() {})
        Assert.True(saved)
    End Sub
End Class
