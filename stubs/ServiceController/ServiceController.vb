' Stand-in for System.ServiceProcess.ServiceController, the client of the Windows service control
' manager, which this machine lacks. It reports the state that stubs/net keeps in the file
' <ServiceName>.state in the temp folder; with no such file the service counts as not installed.
Imports System.IO

Namespace System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController
        Private mStatus As ServiceControllerStatus?

        Public Property ServiceName As String

        Public Sub Refresh()
            mStatus = Nothing
        End Sub

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                If Not mStatus.HasValue Then
                    Dim sFile As String = Path.Combine(Path.GetTempPath(), ServiceName & ".state")
                    If Not File.Exists(sFile) Then
                        Throw New InvalidOperationException("Service " & ServiceName & " was not found on computer '.'.")
                    End If
                    mStatus = CType([Enum].Parse(GetType(ServiceControllerStatus), File.ReadAllText(sFile).Trim()), ServiceControllerStatus)
                End If
                Return mStatus.Value
            End Get
        End Property
    End Class

End Namespace
