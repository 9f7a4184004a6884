' Lets the user choose the serial port for a CoverCalibrator driver and saves that choice. On
' load, the list is filled from the ports currently present, and the port stored in the shared
' CoverCalibrator.comPort is selected if it is still listed. While the driver is connected, the
' port controls are disabled. OK writes the selection back to comPort and then has the driver
' write its profile, while Cancel closes without saving.
Option Explicit On
Option Strict On

Imports ASCOM.Utilities

Public Class SetupDialogForm
    Private ReadOnly driver As CoverCalibrator

    Public Sub New(driver As CoverCalibrator)
        Me.InitializeComponent()
        Me.driver = driver
    End Sub

    Private Sub SetupDialogForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' populate with the available serial ports
        portsCombo.Items.Clear()
        portsCombo.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        ' If the saved port is no longer present, the first listed port is chosen instead; with no
        ' ports at all, nothing is selected.
        If CoverCalibrator.comPort <> "" AndAlso portsCombo.Items.Contains(CoverCalibrator.comPort) Then
            ' select the saved value
            portsCombo.SelectedItem = CoverCalibrator.comPort

        ElseIf portsCombo.Items.Count > 0 Then
            ' select the first value
            portsCombo.SelectedIndex = 0

        End If

        ' The port cannot be changed from here while connected, so a refresh or new choice only
        ' happens when disconnected.
        refreshBtn.Enabled = Not driver.connectedState
        portsCombo.Enabled = Not driver.connectedState

        If driver.connectedState Then
            statusLabel.Text = "Connected"
        Else
            statusLabel.Text = "Disconnected"
        End If
    End Sub

    ' Store configuration data
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The shared comPort is set before WriteProfile is called; if nothing was selected,
        ' SelectedItem is Nothing and comPort becomes Nothing.
        CoverCalibrator.comPort = CType(portsCombo.SelectedItem, String)
        Me.DialogResult = DialogResult.OK
        driver.WriteProfile()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub refreshBtn_Click(sender As Object, e As EventArgs) Handles refreshBtn.Click
        ' Clearing the list and its text drops the current selection, so the list is opened to
        ' prompt a new choice.
        portsCombo.Items.Clear()
        portsCombo.Text = ""
        portsCombo.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        portsCombo.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Clicks and double-clicks both open the page, and any failure to start it is shown in a
    ''' message box.
    ''' </summary>
    Private Sub ShowAscomWebPage(sender As Object, e As EventArgs) Handles PictureBox1.Click, PictureBox1.DoubleClick
        Try
            Process.Start("https://ascom-standards.org/")
        Catch ex As Exception
            MetroFramework.MetroMessageBox.Show(Me, "Error! " & ex.Message, "Auto Flat", MessageBoxButtons.OK, MessageBoxIcon.Error, 120)
        End Try
    End Sub

    Private Sub ShowAuthorWebPage(sender As Object, e As EventArgs) Handles PictureBox4.Click, PictureBox4.DoubleClick
        Try
            Process.Start("https://author.example/")
        Catch ex As Exception
            MetroFramework.MetroMessageBox.Show(Me, "Error! " & ex.Message, "Auto Flat", MessageBoxButtons.OK, MessageBoxIcon.Error, 120)
        End Try
    End Sub

End Class
