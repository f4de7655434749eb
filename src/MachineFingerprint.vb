' Builds a hardware fingerprint for the current machine. It queries BIOS, baseboard, processor and
' physical-disk identifiers through WMI, concatenates them, and hashes the result with SHA-256
' into a lowercase hex string. Each query sits in its own Try, so an unavailable WMI class adds
' nothing instead of aborting the whole function. Machine name and OS version are used only when
' every query adds nothing. Any other failure returns an empty string.
Imports System.Text
Imports System.Security.Cryptography
Imports System.Management
Friend Module MachineFingerprint
    Public Function ObtenirEmpreinteMachine() As String
        Try
            Dim sb As New StringBuilder()

            ' Numéro de série du BIOS (change rarement)
            Try
                ' Values are trimmed and appended with no separator, so the hash depends on the
                ' order of these blocks; reordering them changes every fingerprint.
                Using s As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_BIOS")
                    ' When several instances exist, each one is appended in enumeration order.
                    For Each o As ManagementObject In s.Get()
                        If o("SerialNumber") IsNot Nothing Then
                            sb.Append(o("SerialNumber").ToString().Trim())
                        End If
                    Next
                End Using
            Catch
            End Try

            ' Numéro de série de la carte mère
            Try
                Using s As New ManagementObjectSearcher("SELECT SerialNumber, Product FROM Win32_BaseBoard")
                    For Each o As ManagementObject In s.Get()
                        If o("SerialNumber") IsNot Nothing Then
                            sb.Append(o("SerialNumber").ToString().Trim())
                        End If
                        If o("Product") IsNot Nothing Then
                            sb.Append(o("Product").ToString().Trim())
                        End If
                    Next
                End Using
            Catch
            End Try

            ' ID processeur (très stable)
            Try
                Using s As New ManagementObjectSearcher("SELECT ProcessorId FROM Win32_Processor")
                    For Each o As ManagementObject In s.Get()
                        If o("ProcessorId") IsNot Nothing Then
                            sb.Append(o("ProcessorId").ToString().Trim())
                        End If
                    Next
                End Using
            Catch
            End Try

            ' Numéro de série des disques physiques
            Try
                ' Adding, removing or replacing a physical disk changes this part of the input,
                ' and therefore the whole fingerprint.
                Using s As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_PhysicalMedia")
                    For Each o As ManagementObject In s.Get()
                        If o("SerialNumber") IsNot Nothing Then
                            sb.Append(o("SerialNumber").ToString().Trim())
                        End If
                    Next
                End Using
            Catch
            End Try

            ' Fallback si WMI indisponible
            If sb.Length = 0 Then
                ' The fallback also changes if the machine is renamed or the OS version string
                ' changes.
                sb.Append(System.Environment.MachineName)
                sb.Append(System.Environment.OSVersion.VersionString)
            End If

            Dim base As String = sb.ToString()

            Dim baseOctets As Byte() = System.Text.Encoding.UTF8.GetBytes(base)

            Using sha As SHA256 = SHA256.Create()
                Dim hash As Byte() = sha.ComputeHash(baseOctets)
                Dim resultat As New StringBuilder()
                For Each b As Byte In hash
                    ' "x2" turns each of the 32 hash bytes into two lowercase hex digits, for
                    ' example 10 becomes "0a" and 255 becomes "ff", so the result is 64 characters
                    ' long.
                    resultat.Append(b.ToString("x2"))
                Next
                Return resultat.ToString()
            End Using

        Catch
            ' Callers must treat an empty string as "no fingerprint", because this function never
            ' throws.
            Return ""
        End Try
    End Function

End Module
