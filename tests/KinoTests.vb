''' <summary>
''' Checks that each named resource loads, then runs the application, closes its first open form
''' from a timer, and checks that form and that settings were saved.
''' </summary>
Public Class KinoTests

    <Fact>
    Public Sub EachResourceReturnsItsImage()
        Assert.NotNull(My.Resources.cross)
        Assert.NotNull(My.Resources.min)
        Assert.NotNull(My.Resources.nextScreens)
        Assert.NotNull(My.Resources.nWorkingArea)
        Assert.NotNull(My.Resources.updates)
        Assert.NotNull(My.Resources.WorkingArea)
        Assert.NotNull(My.Resources.X)
        Assert.NotNull(My.Resources.Vorhänge)
    End Sub

    <Fact>
    Public Sub StartOpensKinoAndSavesSettingsAtShutdown()
        Dim saved As Boolean = False
        Dim opened As Form = Nothing
        AddHandler My.Settings.SettingsSaving, Sub() saved = True
        AddHandler My.Application.Startup,
            Sub()
                ' The 500 ms delay lets startup finish and the first form open before it is
                ' closed.
                Dim closer As New Timer With {.Interval = 500}
                AddHandler closer.Tick,
                    Sub()
                        closer.Stop()
                        opened = My.Application.OpenForms(0)
                        opened.Close()
                    End Sub
                closer.Start()
            End Sub
        ' Run blocks until the application exits, so the asserts read what the handlers captured.
        My.Application.Run(New String() {})
        Assert.IsType(Of Form1)(opened)
        Assert.Equal("Kino", opened.Text)
        Assert.True(saved)
    End Sub
End Class
