''' <summary>
''' The jobs of the driver and its setup dialog, shown as the host shows it. Each test keeps the
''' profile in an application-data folder of its own.
''' </summary>
Public Class SetupDialogTests
    Private ReadOnly ports As String() = IO.Ports.SerialPort.GetPortNames()

    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
    End Sub

    ' Show the driver's setup dialog as the host does, and run one step a tick on the topmost
    ' form; a failing step, or a dialog still open after the last step, closes it and fails.
    Private Shared Sub ShowDialog(driver As CoverCalibrator, ParamArray steps As Action(Of Form)())
        Dim index = 0
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick,
                Sub()
                    Dim forms = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
                    If forms.Count = 0 Then Return
                    Try
                        If index = steps.Length Then Throw New Exception("The dialog is still open")
                        index += 1
                        steps(index - 1)(forms.Last())
                    Catch ex As Exception
                        failure = If(failure, ex)
                        forms.ForEach(Sub(f) f.Close())
                    End Try
                End Sub
            timer.Start()
            driver.SetupDialog()
        End Using
        If failure IsNot Nothing Then Throw failure
    End Sub

    Private Shared Sub SavePort(port As String)
        Dim driver As New CoverCalibrator()
        CoverCalibrator.comPort = port
        driver.WriteProfile()
    End Sub

    <Fact>
    Public Sub OpenListsPortsAndChoosesSavedPortElseFirst()
        For Each saved In {ports.Last(), "COM99"}
            SavePort(saved)
            ShowDialog(New CoverCalibrator(),
                Sub(dialog As SetupDialogForm)
                    Assert.Equal(ports, dialog.portsCombo.Items.Cast(Of String)())
                    Assert.Equal(If(saved = "COM99", ports.First(), saved), dialog.portsCombo.SelectedItem)
                    Assert.Equal("Disconnected", dialog.statusLabel.Text)
                    dialog.Cancel_Button.PerformClick()
                End Sub)
        Next
    End Sub
End Class
