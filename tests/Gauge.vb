Imports System.IO
Imports System.Threading

''' <summary>
''' The gauge stand-in (stubs/gauge) as a process of the test: Send types a packet line into it,
''' Received holds what the program sent it, and Dispose ends it, which removes its link.
''' </summary>
Public Class Gauge
    Implements IDisposable

    Public Const SiliconLink As String = "usb-Silicon_Labs_CP2102_USB_to_UART_Bridge_Controller_0001-if00-port0"

    Private ReadOnly gaugeProcess As Process
    Private ReadOnly lines As New List(Of String)

    Public Sub New(Optional ByVal linkName As String = SiliconLink)
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/gauge")
        gaugeProcess = Process.Start(New ProcessStartInfo("bash", script & " " & linkName) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        AddHandler gaugeProcess.OutputDataReceived, Sub(sender, e)
                                                         SyncLock lines
                                                             If e.Data IsNot Nothing Then lines.Add(e.Data)
                                                         End SyncLock
                                                     End Sub
        gaugeProcess.BeginOutputReadLine()
        ' Its first line tells that the link is in place, and to which device.
        Pump(Function() Received.Any(), 5)
        Device = Received(0).Split(" "c)(2).TrimEnd(","c)
    End Sub

    ''' <summary>The pseudo-terminal that the program opens.</summary>
    Public ReadOnly Property Device As String

    ''' <summary>The lines the stand-in printed: its "gauge on" line, then what the program sent.</summary>
    Public ReadOnly Property Received As String()
        Get
            SyncLock lines
                Return lines.ToArray()
            End SyncLock
        End Get
    End Property

    Public Sub Send(ByVal packet As String)
        gaugeProcess.StandardInput.WriteLine(packet)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gaugeProcess.StandardInput.Close()
        gaugeProcess.WaitForExit(5000)
    End Sub

    ''' <summary>
    ''' Runs the form's timers (and the modal dialogs they open) until done says so or the time is
    ''' up; gives done's last answer.
    ''' </summary>
    Public Shared Function Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not done() AndAlso clock.Elapsed.TotalSeconds < seconds
            Application.DoEvents()
            Thread.Sleep(1)
        End While
        Return done()
    End Function

    ''' <summary>
    ''' Calls answer on each dialog titled title that opens from now on while the thread pumps,
    ''' until the returned timer is disposed.
    ''' </summary>
    Public Shared Function OnDialog(ByVal title As String, ByVal answer As Action(Of Form)) As IDisposable
        Dim seen As New HashSet(Of Form)
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                      If dialog.Text = title AndAlso dialog.Visible AndAlso seen.Add(dialog) Then answer(dialog)
                                  Next
                              End Sub
        poll.Start()
        Return poll
    End Function

    ''' <summary>Clicks the button of dialog whose text is text.</summary>
    Public Shared Sub Click(ByVal dialog As Form, ByVal text As String)
        dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = text).PerformClick()
    End Sub
End Class
