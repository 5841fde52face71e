' Stand-in for ASCOM.Helper.Profile, the ASCOM platform's profile store, which is not to be had
' here. It keeps the values of each driver in a plain file, Profile.txt, in a folder under the
' user's application data: ASCOM\<device type>\<driver ID>, one folder below that for each subkey.
' Every GetValue reads the file afresh and every WriteValue writes it, so that what one process
' writes another sees.
Namespace ASCOM.Helper

    Public Class Profile

        Public Property DeviceTypeV As String

        Private Function KeyFolder(ByVal DriverID As String, Optional ByVal SubKey As String = "") As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ASCOM", DeviceTypeV, DriverID, SubKey)
        End Function

        Private Function ReadValues(ByVal folder As String) As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, String)
            Dim file As String = Path.Combine(folder, "Profile.txt")
            If IO.File.Exists(file) Then
                For Each line As String In IO.File.ReadAllLines(file)
                    Dim eq As Integer = line.IndexOf("="c)
                    If eq >= 0 Then values(line.Substring(0, eq)) = line.Substring(eq + 1)
                Next
            End If
            Return values
        End Function

        Public Function IsRegistered(ByVal DriverID As String) As Boolean
            Return Directory.Exists(KeyFolder(DriverID))
        End Function

        ' The description is the driver's default value, the name "".
        Public Sub Register(ByVal DriverID As String, ByVal Description As String)
            WriteValue(DriverID, "", Description)
        End Sub

        Public Sub CreateSubKey(ByVal DriverID As String, ByVal SubKey As String)
            Directory.CreateDirectory(KeyFolder(DriverID, SubKey))
        End Sub

        Public Function GetValue(ByVal DriverID As String, ByVal Name As String, Optional ByVal SubKey As String = "") As String
            Dim value As String = Nothing
            If ReadValues(KeyFolder(DriverID, SubKey)).TryGetValue(Name, value) Then Return value
            Return ""
        End Function

        Public Sub WriteValue(ByVal DriverID As String, ByVal Name As String, ByVal Value As String, Optional ByVal SubKey As String = "")
            Dim folder As String = KeyFolder(DriverID, SubKey)
            Dim values As Dictionary(Of String, String) = ReadValues(folder)
            values(Name) = Value
            Directory.CreateDirectory(folder)
            Dim lines As New List(Of String)
            For Each pair As KeyValuePair(Of String, String) In values
                lines.Add(pair.Key & "=" & pair.Value)
            Next
            IO.File.WriteAllLines(Path.Combine(folder, "Profile.txt"), lines)
        End Sub
    End Class
End Namespace
