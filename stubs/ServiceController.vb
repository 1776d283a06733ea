' Stand-in for the Windows service manager's System.ServiceProcess, for machines that have none.
' Each installed service is a text file in the folder "services" beside the program, named as the
' service and holding its state, Stopped or Running.
Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController

        Private ReadOnly _name As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            _name = name
        End Sub

        Private ReadOnly Property StateFile() As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services", _name)
            End Get
        End Property

        ' Throws InvalidOperationException when the service is not installed, as the real one does.
        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                If Not File.Exists(StateFile) Then
                    Throw New InvalidOperationException("Service " & _name & " was not found on computer '.'.")
                End If
                Return CType([Enum].Parse(GetType(ServiceControllerStatus), File.ReadAllText(StateFile).Trim()), ServiceControllerStatus)
            End Get
        End Property

        Public ReadOnly Property CanStop() As Boolean
            Get
                Return Status = ServiceControllerStatus.Running
            End Get
        End Property

        Public Sub Start()
            File.WriteAllText(StateFile, ServiceControllerStatus.Running.ToString())
        End Sub

        Public Sub [Stop]()
            File.WriteAllText(StateFile, ServiceControllerStatus.Stopped.ToString())
        End Sub

        ' The state is read from its file each time, so there is nothing cached to discard.
        Public Sub Refresh()
        End Sub

    End Class

End Namespace
