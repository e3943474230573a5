''' <summary>
''' Stand-in for the outside RS-232 class that the program was written against, which no package
''' registry serves. It does the real serial work through System.IO.Ports.SerialPort and has only
''' the members that clsDevice and mdlCommunication call. Port n opens the port named "COMn".
''' </summary>
Public Class ClassRs232
    Public Enum DataParity
        Parity_None
        Parity_Odd
        Parity_Even
    End Enum

    Private port As IO.Ports.SerialPort
    ''' <summary>
    ''' The bytes of the last Read. A Read that got nothing leaves zeros here.
    ''' </summary>
    Public InputStream As Byte() = New Byte(0) {}

    ''' <summary>
    ''' Opens the port; reads wait up to timeout milliseconds for data.
    ''' </summary>
    Public Sub Open(portNumber As Integer, baudRate As Integer, dataBits As Integer, parity As DataParity, stopBits As Integer, bufferSize As Integer, timeout As Integer)
        port = New IO.Ports.SerialPort("COM" & portNumber, baudRate, CType(parity, IO.Ports.Parity), dataBits, CType(stopBits, IO.Ports.StopBits))
        port.ReadBufferSize = bufferSize
        port.ReadTimeout = timeout
        port.Open()
    End Sub

    Public Sub Close()
        If port IsNot Nothing Then port.Close()
    End Sub

    Public Sub Write(data As String)
        Write(Text.Encoding.Default.GetBytes(data))
    End Sub

    Public Sub Write(data As Byte())
        port.Write(data, 0, data.Length)
    End Sub

    ''' <summary>
    ''' Reads up to count bytes into InputStream and returns how many came.
    ''' </summary>
    Public Function Read(count As Integer) As Integer
        InputStream = New Byte(count - 1) {}
        Try
            Return port.Read(InputStream, 0, count)
        Catch ex As TimeoutException
            Return 0
        End Try
    End Function
End Class
