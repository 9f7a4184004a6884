' The example host: creates the driver, connects it when started with the argument "connect",
' shows its setup dialog and disconnects it, as an ASCOM client does.
Module Program
    Sub Main(args As String())
        Dim driver As New ASCOM.AutoFlat.CoverCalibrator()
        If args.Contains("connect") Then driver.Connected = True
        driver.SetupDialog()
        driver.Connected = False
    End Sub
End Module
