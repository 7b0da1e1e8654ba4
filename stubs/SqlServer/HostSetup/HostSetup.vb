' Stands in for the SQL Server Express 2008 (MSSQL10.SQLEXPRESS) installer's traces in the registry, and
' for the barcode font installation: the keys and values that the splash screens of both programs read
' before their first connection (DOCTOR splash.vb RecoverSettings/DBAttacher, PROFIT Splash.vb
' RecoverSettings and its attach step). Run once per machine under Mono: mono HostSetup.exe
Imports Microsoft.Win32

Module HostSetup
    Private Const Instance As String = "SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10.SQLEXPRESS\MSSQLSERVER"

    Sub Main()
        ' Both services run under the network service account and start automatically.
        For Each service In {"SYSTEM\CurrentControlSet\Services\SQLBrowser", "SYSTEM\CurrentControlSet\Services\MSSQL$SQLEXPRESS"}
            Using key = Registry.LocalMachine.CreateSubKey(service)
                key.SetValue("ObjectName", "NT AUTHORITY\NetworkService", RegistryValueKind.String)
                key.SetValue("Start", 2, RegistryValueKind.DWord)
            End Using
        Next
        ' Mixed authentication, so the programs' SQL logins can connect.
        Using key = Registry.LocalMachine.CreateSubKey(Instance)
            key.SetValue("LoginMode", 2, RegistryValueKind.DWord)
        End Using
        Using key = Registry.LocalMachine.CreateSubKey(Instance & "\FileStream")
            key.SetValue("ShareName", "SQLEXPRESS", RegistryValueKind.String)
        End Using
        ' Named pipes, shared memory and TCP enabled; TCP on the static port 1433.
        For Each protocol In {"Np", "Sm", "Tcp"}
            Using key = Registry.LocalMachine.CreateSubKey(Instance & "\SuperSocketNetLib\" & protocol)
                key.SetValue("Enabled", 1, RegistryValueKind.DWord)
            End Using
        Next
        Using key = Registry.LocalMachine.CreateSubKey(Instance & "\SuperSocketNetLib\Tcp\IPAll")
            key.SetValue("TCPDynamicPorts", "", RegistryValueKind.String)
            key.SetValue("TcpPort", "1433", RegistryValueKind.String)
        End Using
        ' The barcode font's entry in the Windows font list.
        Using key = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts")
            key.SetValue("IDAutomationHC39M (TrueType)", "IDAutomationHC39M.ttf", RegistryValueKind.String)
        End Using
        Console.WriteLine("SQL Server Express host settings written.")
    End Sub
End Module
