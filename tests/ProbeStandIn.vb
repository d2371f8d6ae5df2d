Imports System.IO
Imports System.Threading

''' <summary>
''' Starts the probe stand-in behind a pseudo-terminal at /dev/ttyUSB0 with socat, with its log
''' memory from the given CSV lines, and ends it by its process id.
''' </summary>
Friend NotInheritable Class ProbeStandIn
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB0"
    Private ReadOnly Socat As Process
    Private ReadOnly CsvFile As String = Path.GetTempFileName()

    Public Sub New(serial As String, sensor As String, csv As String, Optional options As String = "", Optional indicator As String = "0")
        File.WriteAllText(CsvFile, csv)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Probe", "bin", "Debug", "net48", "LeveLineProbe.exe")
        Dim command As String = String.Join(" ", {"mono", Path.GetFullPath(exe), serial, indicator, "123", sensor, CsvFile, options}).TrimEnd()
        Socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & Port & ",raw,echo=0 ""EXEC:" & command & """") With {.UseShellExecute = False})
        Dim limit As DateTime = DateTime.Now.AddSeconds(10)
        While Not File.Exists(Port)
            If DateTime.Now > limit Then Throw New TimeoutException("socat made no " & Port)
            Thread.Sleep(20)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
        Socat.WaitForExit()
        File.Delete(CsvFile)
    End Sub

End Class
