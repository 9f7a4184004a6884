Option Explicit On
Option Strict On

Imports ASCOM.Utilities

''' <summary>
''' The cover calibrator driver that the ASCOM client calls. The chosen serial port is kept in the
''' ASCOM profile and opened while the driver is connected.
''' </summary>
Public Class CoverCalibrator
    ' The driver's id and the name of the serial port's value in the profile
    Friend Shared driverID As String = "ASCOM.AutoFlat.CoverCalibrator"
    Friend Shared comPortProfileName As String = "COM Port"

    ' The chosen serial port's name
    Friend Shared comPort As String
    ' Whether the driver is connected
    Friend connectedState As Boolean
    Private serialPort As IO.Ports.SerialPort

    Public Sub New()
        Me.ReadProfile()
    End Sub

    ' Show the setup dialog for this driver
    Public Sub SetupDialog()
        Using F As SetupDialogForm = New SetupDialogForm(Me)
            F.ShowDialog()
        End Using
    End Sub

    Public Property Connected() As Boolean
        Get
            Return Me.connectedState
        End Get
        Set(value As Boolean)
            If value = Me.connectedState Then Return

            If value Then
                ' open the saved serial port
                Me.serialPort = New IO.Ports.SerialPort(comPort)
                Me.serialPort.Open()
            Else
                Me.serialPort.Close()
            End If
            Me.connectedState = value
        End Set
    End Property

    ' Read the saved serial port from the profile
    Friend Sub ReadProfile()
        Using driverProfile As New Profile()
            driverProfile.DeviceType = "CoverCalibrator"
            comPort = driverProfile.GetValue(driverID, comPortProfileName)
        End Using
    End Sub

    ' Store the chosen serial port in the profile
    Friend Sub WriteProfile()
        Using driverProfile As New Profile()
            driverProfile.DeviceType = "CoverCalibrator"
            driverProfile.WriteValue(driverID, comPortProfileName, comPort)
        End Using
    End Sub
End Class
