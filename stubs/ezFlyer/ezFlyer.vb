' Stand-in for ezFlyer.exe, the outside hardware-id reader the designer runs before its licence
' check. It reads this machine's id (systemd's /etc/machine-id, which stands for the disk serial
' here) and writes it under HKCU\Sys\RsksidhUser wrapped as the designer reads it: six characters
' before and four after, the whole reversed. It reads an id and nothing else.
Imports Microsoft.Win32

Module ezFlyer

    Sub Main()
        Dim machineId As String = ""
        For Each idFile As String In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            If IO.File.Exists(idFile) Then
                machineId = IO.File.ReadAllText(idFile).Trim().ToUpperInvariant()
                Exit For
            End If
        Next
        Registry.CurrentUser.CreateSubKey("Sys").SetValue("RsksidhUser", StrReverse("EZFLYR" & machineId & "HDID"))
    End Sub

End Module
