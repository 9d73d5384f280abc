''' <summary>
''' The jobs that rest on the gauge link: start, connect, no gauge, the readings of each packet
''' kind, the watchdog and closing, each through Form1 as the program starts it, with the gauge
''' stand-in on the other end.
''' </summary>
Public Class LinkTests

    Private Shared Function Connected(ByVal form As Form1, ByVal gauge As Gauge) As Boolean
        Return Gauge.Pump(Function() form.ToolStripStatusLabel2.Text = "Connected to HE_FM on  " & gauge.Device)
    End Function

    ''' <summary>
    ''' The whole RichTextBox text must match, so a reading with a difference has to include its
    ''' vbNewLine and "Difference=" line as well.
    ''' </summary>
    Friend Shared Function Shows(ByVal form As Form1, ByVal text As String) As Boolean
        Return Gauge.Pump(Function() form.RichTextBox1.Text = text)
    End Function

    ''' <summary>Starts the form with the gauge sending packet, and waits until it is connected.</summary>
    Friend Shared Function Started(ByVal gauge As Gauge, ByVal packet As String) As Form1
        gauge.Send(packet)
        Dim form As New Form1()
        form.Show()
        ' Callers get back only a form that has already connected to this gauge.
        Assert.True(Connected(form, gauge))
        Return form
    End Function

    <Fact>
    Public Sub StartShowsConnecting()
        Using form As New Form1()
            form.Show()
            Assert.Equal("HE-FM SoftGage", form.Text)
            Assert.Equal("Connecting...", form.RichTextBox1.Text)
            Assert.Equal("Waiting for connection...", form.ToolStripStatusLabel2.Text)
            form.Close()
            ' The form was shown without a dialog, so Close also disposes it.
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub NoGaugeAsksUntilOneIsPluggedIn()
        ' Counts the "Connection" dialogs; the gauge is plugged in only while the second one is
        ' open, so the first OK has to lead to a new search and a new question.
        Dim dialogs As Integer
        Dim plugged As Gauge = Nothing
        Dim answer As Action(Of Form) = Sub(dialog)
                                            dialogs += 1
                                            If dialogs = 2 Then
                                                ' The link exists before OK is clicked, so the
                                                ' search that follows the answer can find it.
                                                plugged = New Gauge()
                                                plugged.Send("header1 1234 567")
                                            End If
                                            Gauge.Click(dialog, "OK")
                                        End Sub
        Using form As New Form1(), answers As IDisposable = Gauge.OnDialog("Connection", answer)
            form.Show()
            Assert.True(Gauge.Pump(Function() plugged IsNot Nothing))
            Assert.True(Connected(form, plugged))
            ' Exactly two questions: one with no gauge and one answered after plugging it in.
            Assert.Equal(2, dialogs)
        End Using
        ' The gauge is created inside the lambda, so it is disposed here rather than by the Using
        ' block.
        plugged.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectsToTheSiliconAdapterWithoutSendingW()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "header1 1234 567")
            Assert.Equal(1, gauge.Received.Length)
        End Using
    End Sub

    <Fact>
    Public Sub PortThatCannotOpenIsTriedAgain()
        ' Points the Silicon link at a device that does not exist, so the form lists a port that
        ' it cannot open.
        Process.Start("ln", "-sfn /dev/pts/unplugged /dev/serial/by-id/" & Gauge.SiliconLink).WaitForExit()
        Dim plugged As Gauge
        Using form As New Form1()
            form.Show()
            ' The form must have listed the broken port first; the new Gauge then uses the same
            ' link name, and the test expects the form to retry and connect.
            Assert.True(Gauge.Pump(Function() form.ComboBox1.Items.Count > 0))
            plugged = New Gauge()
            plugged.Send("header1 1234 567")
            Assert.True(Connected(form, plugged))
        End Using
        plugged.Dispose()
    End Sub

    <Fact>
    Public Sub SendsWToTheUsbSerialAdapter()
        ' Under this link name the test expects the program to send "w"; under the Silicon name it
        ' sends nothing.
        Using gauge As New Gauge("usb-USB_Serial_Converter_for_the_HE-FM_thickness_gauge_0001-if00-port0"), form As Form1 = Started(gauge, "header1 1234 567")
            Assert.True(Gauge.Pump(Function() gauge.Received.Contains("w")))
        End Using
    End Sub

    <Fact>
    Public Sub TextPacketsShowTheReading()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "header1 1234 567")
            ' With "header1 1234 567", 1234 shows as 12.3 and 567 as 5.6, and the bar stands at
            ' 12.
            Assert.True(Shows(form, "Thickness= 12.3    ( 5.6)"))
            Assert.False(form.Button3.Visible)
            Assert.Equal(12, form.ProgressBar1.Value)
            ' 6000 and 100 show as 60.0 and 1.0, and the bar is expected at 52.
            gauge.Send("header1 6000 100")
            Assert.True(Shows(form, "Thickness= 60.0    ( 1.0)"))
            Assert.Equal(52, form.ProgressBar1.Value)
            ' Kind 3 adds a Difference line and shows Button3.
            gauge.Send("header3 2345 100")
            Assert.True(Shows(form, "Thickness= 23.4    ( 1.0)" & vbNewLine & "Difference= 23.4"))
            Assert.True(form.Button3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BytePacketsShowTheReading()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "headerhefmnan1 1234 567")
            Assert.True(Shows(form, "Thickness= 12.3    ( 5.6)"))
            Assert.False(form.holetitle.Visible)
            gauge.Send("headerhefmnan3 1234 567")
            Assert.True(Shows(form, "Thickness= 12.3    ( 5.6)" & vbNewLine & "Difference= 12.3"))
            Assert.True(form.holetitle.Visible)
            Assert.True(form.Button3.Visible)
            ' This packet kind carries a single number: 987 shows as 98.7 with a second value of
            ' 0.0, and the bar goes to 99.
            gauge.Send("headerhefmnpb3 987")
            Assert.True(Shows(form, "Thickness= 98.7    ( 0.0)" & vbNewLine & "Difference= 98.7"))
            Assert.Equal(99, form.ProgressBar1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub DebugPacketShowsTheAdc()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "debugxnano 70000 4095")
            Assert.True(Shows(form, "ADC = 4095saved : 70000"))
            Assert.Equal(0, form.ProgressBar1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub OutOfRangeIsShown()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "outofrange")
            Assert.True(Shows(form, " Out of range !"))
        End Using
    End Sub

    <Fact>
    Public Sub UnknownWordHoldsTheDisplayUntilAKnownPacket()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "header1 1234 567")
            Assert.True(Shows(form, "Thickness= 12.3    ( 5.6)"))
            gauge.Send("hello")
            Assert.True(Shows(form, "Connecting..."))
            ' Pumps for half a second while the condition is never met, which shows that the
            ' display stays on "Connecting..." while no known packet arrives.
            Gauge.Pump(Function() False, 0.5)
            Assert.Equal("Connecting...", form.RichTextBox1.Text)
            gauge.Send("header1 2000 100")
            Assert.True(Shows(form, "Thickness= 20.0    ( 1.0)"))
        End Using
    End Sub

    <Fact>
    Public Sub SilenceBringsANewConnection()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "header1 1234 567")
            ' After this empty line nothing more comes, so the test expects the form to give up
            ' the connection and wait again.
            gauge.Send("")
            Assert.True(Gauge.Pump(Function() form.ToolStripStatusLabel2.Text = "Waiting for connection..."))
            gauge.Send("header1 1234 567")
            Assert.True(Connected(form, gauge))
        End Using
    End Sub

    <Fact>
    Public Sub UnpluggedGaugeIsAskedFor()
        Dim plugged As Gauge = Nothing
        Dim answer As Action(Of Form) = Sub(dialog)
                                            plugged = New Gauge()
                                            plugged.Send("header2 2000 100")
                                            Gauge.Click(dialog, "OK")
                                        End Sub
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "header1 1234 567"), answers As IDisposable = Gauge.OnDialog("Connection", answer)
            gauge.Dispose()
            Assert.True(Gauge.Pump(Function() plugged IsNot Nothing))
            Assert.True(Shows(form, "Thickness= 20.0    ( 1.0)"))
            Assert.True(Connected(form, plugged))
        End Using
        plugged.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingSendsZ()
        Using gauge As New Gauge(), form As Form1 = Started(gauge, "header1 1234 567")
            ' On closing, the test expects the form to send "z" to the gauge and to close its
            ' port.
            form.Close()
            Assert.True(Gauge.Pump(Function() gauge.Received.Contains("z")))
            Assert.False(form.SerialPort1.IsOpen)
        End Using
    End Sub
End Class
