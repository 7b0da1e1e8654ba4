' Stands in for System.ServiceProcess.ServiceController as the splash screens use it on the SQL Server Express
' services (MSSQL$SQLEXPRESS, SQLBROWSER): the stand-in server runs inside the program, so its services are
' running unless the code stops them. Nothing on the machine is started or stopped.

Namespace Global.System.ServiceProcess

    Public Class ServiceController
        Private Shared ReadOnly Stopped As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Property MachineName As String = "."
        Public Property ServiceName As String = ""

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return If(Stopped.Contains(ServiceName), ServiceControllerStatus.Stopped, ServiceControllerStatus.Running)
            End Get
        End Property

        Public Sub Refresh()
        End Sub

        Public Sub Start()
            Stopped.Remove(ServiceName)
        End Sub

        Public Sub [Stop]()
            Stopped.Add(ServiceName)
        End Sub

        Public Sub WaitForStatus(desiredStatus As ServiceControllerStatus)
        End Sub
    End Class

End Namespace
