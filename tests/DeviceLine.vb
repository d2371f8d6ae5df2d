Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.Threading.Tasks

''' <summary>
''' A pseudo-terminal pair made by socat (started and ended by its process id): LeveLineComms
''' talks through a SerialPort on the host link, and the test plays the device on the other link,
''' reading each command and writing the reply it wants.
''' </summary>
Friend NotInheritable Class DeviceLine
    Implements IDisposable

    Private Const HostLink As String = "/tmp/levelink-host"
    Private Const DeviceLink As String = "/tmp/levelink-device"
    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Public ReadOnly Comms As LeveLineComms
    Private ReadOnly Socat As Process
    Private ReadOnly Host As SerialPort
    ' Two streams, since Mono's FileStream keeps one buffer for both directions and a short write
    ' after a read would send the bytes read along with it.
    Private ReadOnly DeviceIn, DeviceOut As FileStream

    Public Sub New()
        File.Delete(HostLink)
        File.Delete(DeviceLink)
        Socat = Process.Start(New ProcessStartInfo("socat", $"PTY,link={HostLink},raw,echo=0 PTY,link={DeviceLink},raw,echo=0") With {.UseShellExecute = False})
        Try
            Dim limit As DateTime = DateTime.Now.AddSeconds(10)
            While Not (File.Exists(HostLink) AndAlso File.Exists(DeviceLink))
                If DateTime.Now > limit Then Throw New TimeoutException("socat made no " & HostLink & " and " & DeviceLink)
                Thread.Sleep(20)
            End While
            Host = New SerialPort(HostLink)
            Host.Open()
            Comms = New LeveLineComms(Host)
            DeviceIn = New FileStream(DeviceLink, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            DeviceOut = New FileStream(DeviceLink, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' In the background, reads the next command (up to LF, or up to "!" for SDI-12) and only
    ''' then writes the reply. The task gives the command as received.
    ''' </summary>
    Public Function Answer(reply As Byte()) As Task(Of String)
        Return Task.Run(Function()
                            Dim command As New StringBuilder()
                            Dim b As Integer
                            Do
                                b = DeviceIn.ReadByte()
                                If b < 0 Then Throw New EndOfStreamException("device line closed")
                                command.Append(ChrW(b))
                            Loop Until b = 10 OrElse b = AscW("!"c)
                            DeviceOut.Write(reply, 0, reply.Length)
                            DeviceOut.Flush()
                            Return command.ToString()
                        End Function)
    End Function

    Public Function Answer(reply As String) As Task(Of String)
        Return Answer(Latin1.GetBytes(reply))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Host?.Close()
        If Not Socat.HasExited Then Socat.Kill()
        Socat.WaitForExit()
        Try
            DeviceIn?.Dispose()
            DeviceOut?.Dispose()
        Catch ex As IOException
        End Try
        File.Delete(HostLink)
        File.Delete(DeviceLink)
    End Sub

End Class
