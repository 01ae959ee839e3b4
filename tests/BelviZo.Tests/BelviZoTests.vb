Imports Xunit

Public Class BelviZoTests

    <Fact>
    Public Sub Start_ShowsTheTrialNoticeAndTheWindow()
        Using d As New Dialogs()
            Dim f As New BelviZo.GyomuNippoh()
            f.Show()
            Dialogs.Pump()
            Assert.True(d.Saw("体験版です"))
            Assert.Contains("Ver 1.02", f.Text)
            f.Dispose()
        End Using
    End Sub
End Class
