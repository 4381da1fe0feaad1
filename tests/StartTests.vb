Imports System.Windows.Forms
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub StartShowsMainFormAndSavesSettingsOnShutdown()
        Dim saved As Boolean
        AddHandler My.MySettings.Default.SettingsSaving, Sub(sender, e) saved = True
        ' Closing the first open form once the message loop goes idle ends the run, so Main
        ' returns instead of blocking the test.
        AddHandler Application.Idle, Sub(sender, e) Application.OpenForms(0).Close()
        My.MyApplication.Main(New String() {})
        Assert.True(saved)
    End Sub
End Class
