''' <summary>
''' What the driver and its setup dialog do, shown as the host shows it. Each test keeps the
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

    ' The port that a new driver reads back from the profile
    Private Shared Function ProfilePort() As String
        Dim driver As New CoverCalibrator()
        Return CoverCalibrator.comPort
    End Function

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

    <Fact>
    Public Sub OkSavesChosenPortOrEmptyPort()
        ShowDialog(New CoverCalibrator(),
            Sub(dialog As SetupDialogForm)
                dialog.portsCombo.SelectedItem = ports.Last()
                dialog.OK_Button.PerformClick()
                Assert.Equal(DialogResult.OK, dialog.DialogResult)
            End Sub)
        Assert.Equal(ports.Last(), ProfilePort())
        ' after Refresh no port is chosen: OK stores an empty port, and the driver's next dialog chooses the first
        Dim driver As New CoverCalibrator()
        ShowDialog(driver,
            Sub(dialog As SetupDialogForm)
                Assert.Equal(ports.Last(), dialog.portsCombo.SelectedItem)
                dialog.refreshBtn.PerformClick()
                dialog.portsCombo.DroppedDown = False
                dialog.OK_Button.PerformClick()
            End Sub)
        ShowDialog(driver,
            Sub(dialog As SetupDialogForm)
                Assert.Equal(ports.First(), dialog.portsCombo.SelectedItem)
                dialog.Cancel_Button.PerformClick()
            End Sub)
        Assert.Equal("", ProfilePort())
    End Sub

    <Fact>
    Public Sub CancelLeavesProfile()
        SavePort(ports.Last())
        ShowDialog(New CoverCalibrator(),
            Sub(dialog As SetupDialogForm)
                dialog.portsCombo.SelectedIndex = -1
                dialog.Cancel_Button.PerformClick()
                Assert.Equal(DialogResult.Cancel, dialog.DialogResult)
            End Sub)
        Assert.Equal(ports.Last(), ProfilePort())
    End Sub

    <Fact>
    Public Sub RefreshListsPortsAgainWithNoChoice()
        ShowDialog(New CoverCalibrator(),
            Sub(dialog As SetupDialogForm)
                dialog.portsCombo.Items.Add("COM99")
                dialog.refreshBtn.PerformClick()
                Assert.Equal(ports, dialog.portsCombo.Items.Cast(Of String)())
                Assert.Null(dialog.portsCombo.SelectedItem)
                Assert.True(dialog.portsCombo.DroppedDown)
                dialog.portsCombo.DroppedDown = False
                dialog.Cancel_Button.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectedOpensSavedPortAndLocksDialog()
        ' a port that cannot be opened leaves the driver disconnected
        SavePort("/dev/ttyNone")
        Dim driver As New CoverCalibrator()
        Assert.ThrowsAny(Of Exception)(Sub() driver.Connected = True)
        Assert.False(driver.Connected)

        SavePort("/dev/ttyS0")
        driver = New CoverCalibrator()
        driver.Connected = True
        Dim port = CType(GetType(CoverCalibrator).GetField("serialPort", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(driver), IO.Ports.SerialPort)
        Assert.True(port.IsOpen)
        ShowDialog(driver,
            Sub(dialog As SetupDialogForm)
                Assert.Equal("Connected", dialog.statusLabel.Text)
                Assert.False(dialog.portsCombo.Enabled)
                Assert.False(dialog.refreshBtn.Enabled)
                dialog.Cancel_Button.PerformClick()
            End Sub)
        driver.Connected = False
        Assert.False(port.IsOpen)
    End Sub

    <Fact>
    Public Sub PictureClickShowsErrorBox()
        ' The click is posted, since Mono fires no tick while a tick's own modal box is open
        For Each picture In {"PictureBox1", "PictureBox4"}
            ShowDialog(New CoverCalibrator(),
                Sub(dialog) dialog.BeginInvoke(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog.Controls(picture), {EventArgs.Empty})),
                Sub(box)
                    Assert.Equal("Auto Flat", box.Text)
                    Assert.StartsWith("Error! ", CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.Close()
                End Sub,
                Sub(dialog As SetupDialogForm) dialog.Cancel_Button.PerformClick())
        Next
    End Sub
End Class
