' Stand-in for ASCOM.Utilities.Profile, the ASCOM Platform's settings store, which no registry
' here serves. It keeps each driver's values as Name=Value lines in a plain file under the user's
' application-data folder.
Namespace ASCOM.Utilities
    Public Class Profile
        Implements IDisposable

        Public Property DeviceType As String

        ' The file that holds the values of one driver
        Private Function ProfileFile(DriverID As String) As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ASCOM", "Profile", Me.DeviceType, DriverID & ".txt")
        End Function

        Private Function ReadLines(DriverID As String) As List(Of String)
            If Not File.Exists(Me.ProfileFile(DriverID)) Then Return New List(Of String)
            Return File.ReadAllLines(Me.ProfileFile(DriverID)).ToList()
        End Function

        ' Returns the stored value, or an empty string when there is none
        Public Function GetValue(DriverID As String, Name As String) As String
            Dim line = Me.ReadLines(DriverID).FirstOrDefault(Function(l) l.StartsWith(Name & "="))
            Return If(line Is Nothing, "", line.Substring(Name.Length + 1))
        End Function

        ' Stores the value in place of the old one; Nothing is stored as empty
        Public Sub WriteValue(DriverID As String, Name As String, Value As String)
            Dim lines = Me.ReadLines(DriverID)
            lines.RemoveAll(Function(l) l.StartsWith(Name & "="))
            lines.Add(Name & "=" & Value)
            Directory.CreateDirectory(Path.GetDirectoryName(Me.ProfileFile(DriverID)))
            File.WriteAllLines(Me.ProfileFile(DriverID), lines)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
