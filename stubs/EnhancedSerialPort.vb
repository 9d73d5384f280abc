' Stand-in for EnhancedSerialPort, outside code that no registry serves: Mono's own
' System.IO.Ports.SerialPort, plus the port descriptions that Form1.connessione searches and a
' DataReceived event that it raises itself, since Mono's port never raises its own.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Global.EnhancedSerialPort

    Public Class SerialPort
        Inherits System.IO.Ports.SerialPort

        Private Const ByIdFolder As String = "/dev/serial/by-id"

        Private Declare Ansi Function realpath Lib "libc" (ByVal path As String, ByVal resolved As StringBuilder) As IntPtr

        Public Shadows Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' One "name (device)" a link under /dev/serial/by-id, e.g. the link
        ''' usb-Silicon_Labs_CP2102_0001-if00-port0 to ../../ttyUSB0 gives
        ''' "Silicon Labs CP2102 0001 (/dev/ttyUSB0)"; none when the folder is absent.
        ''' </summary>
        Public Shared ReadOnly Property PortDescriptions As String()
            Get
                If Not Directory.Exists(ByIdFolder) Then Return New String() {}
                Dim links() As String = Directory.GetFileSystemEntries(ByIdFolder)
                Array.Sort(links)
                Return links.Select(Function(link) Describe(link)).ToArray()
            End Get
        End Property

        Private Shared Function Describe(ByVal link As String) As String
            Dim device As New StringBuilder(4096)
            realpath(link, device)
            Dim name As String = Regex.Replace(Path.GetFileName(link), "^usb-|-if\d+-port\d+$", "")
            Return name.Replace("_", " ") & " (" & device.ToString() & ")"
        End Function

        ''' <summary>
        ''' Opens the port and raises DataReceived on a worker thread, as .NET does, whenever bytes
        ''' wait, until this port is closed.
        ''' </summary>
        Public Shadows Sub Open()
            MyBase.Open()
            Dim watcher As New Thread(AddressOf RaiseDataReceived) With {.IsBackground = True}
            watcher.Start(BaseStream)
        End Sub

        Private Sub RaiseDataReceived(ByVal stream As Object)
            Dim args As SerialDataReceivedEventArgs = CType(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs)
            Try
                While IsOpen AndAlso BaseStream Is stream
                    If BytesToRead > 0 Then
                        RaiseEvent DataReceived(Me, args)
                    Else
                        Thread.Sleep(10)
                    End If
                End While
            Catch ex As InvalidOperationException
                ' The port was closed between the checks.
            Catch ex As IOException
                ' The device went away: the port closes, so that the form's search finds it gone.
                Close()
            End Try
        End Sub
    End Class

End Namespace
