' Returns a per-user GUID kept in a text file under the roaming application-data folder. The file
' is reused when it parses as a GUID. Otherwise a new GUID is generated, written to the file and
' returned. On any exception an error dialog is shown and an empty string is returned.
Imports System.IO
Friend Module MachineIdentity
    Public Function ObtenirMachineId() As String
        Try
            Dim folder As String = Path.Combine(
            System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData),
            "QUASAVIO_81")

            Dim filePath As String = Path.Combine(folder, "machine_id.txt")

            If File.Exists(filePath) Then
                Dim existing As String = File.ReadAllText(filePath).Trim()
                Dim guidExistant As Guid
                If Guid.TryParse(existing, guidExistant) Then
                    ' ToString() normalizes to the hyphenated lowercase form, so stored text with
                    ' braces or uppercase letters still yields the same canonical value.
                    Return guidExistant.ToString()
                End If
            End If

            If Not Directory.Exists(folder) Then
                Directory.CreateDirectory(folder)
            End If

            Dim nouveau As String = Guid.NewGuid().ToString()
            ' This overwrites a file whose contents failed to parse, replacing the previous
            ' identifier.
            File.WriteAllText(filePath, nouveau)
            Return nouveau

        Catch ex As Exception
            MessageBox.Show(
            "Impossible de créer l'identifiant unique de cet ordinateur." & vbCrLf & vbCrLf & ex.Message,
            "Identifiant machine",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Return ""
        End Try
    End Function

End Module
