''' <summary>
''' Declares what a host window offers: showing a message and its kind, reporting port and device
''' state, exchanging text with a terminal, saving and loading device settings by file number, and
''' creating configuration and remote forms.
''' </summary>
Friend Interface IWindowHost
    Sub ShowMessage(message As String)

    ReadOnly Property Kind As MessageKind

    ReadOnly Property Title As String

    ReadOnly Property PortState As ProcessState

    Function GetUnitNo() As Integer

    ReadOnly Property PortName As String

    ReadOnly Property Description As String

    ReadOnly Property IsOpen As Boolean

    ReadOnly Property IsSelected As Boolean

    ReadOnly Property IsVisible As Boolean

    Function TryGetText(ByRef text As String) As Boolean

    Function IsReady() As Boolean

    Sub Refresh()

    Function SendTerminalLine(text As String) As String

    Function GetForm() As Form

    Function GetOwnerForm() As Form

    Function CanOpen(index As Integer) As Boolean

    Function SaveDeviceSettings(fileNumber As Integer) As Boolean

    Sub Close()

    Function LoadDeviceSettings(fileNumber As Integer) As Boolean

    ReadOnly Property DeviceName As String

    ReadOnly Property DisplayName As String

    ReadOnly Property IsOnline As Boolean

    ReadOnly Property IsPortOpen As Boolean

    Function CreateConfigForm() As Form

    Function CreateRemoteForm() As Form

    ''' <summary>
    ''' Unknown is 0, so a MessageKind that was never assigned reads as Unknown.
    ''' </summary>
    Enum MessageKind
        Unknown = 0
        Ok = 1
        Warning = 2
        [Error] = 3
    End Enum

    ''' <summary>
    ''' Idle is 0 and is therefore the default state. Running and Done follow in order.
    ''' </summary>
    Enum ProcessState
        Idle = 0
        Running = 1
        Done = 2
    End Enum

End Interface
