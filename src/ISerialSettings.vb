' Exposes a serial port and its settings as read-only properties, with Configure setting them all
' in one call. Parity is passed as a string, while Handshake uses the System.IO.Ports enumeration.
Imports System.IO.Ports

Friend Interface ISerialSettings

    ''' <summary>
    ''' シリアルポート設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Port As SerialPort

    ReadOnly Property BaudRate As Integer

    ReadOnly Property DataBits As Integer

    ReadOnly Property Parity As String

    ReadOnly Property Timeout As Double

    ReadOnly Property Handshake As System.IO.Ports.Handshake

    Sub Configure(baudRate As Integer, dataBits As Integer, timeout As Double, parity As String, handshake As System.IO.Ports.Handshake)

End Interface
