''' <summary>
''' The jobs that rest on the gauge link: start, connect, no gauge, the readings of each packet
''' kind, the watchdog and closing, each through Form1 as the program starts it.
''' </summary>
Public Class LinkTests

    Private Shared Function Connected(ByVal form As Form1, ByVal gauge As Gauge) As Boolean
        Return Gauge.Pump(Function() form.ToolStripStatusLabel2.Text = "Connected to HE_FM on  " & gauge.Device)
    End Function

    <Fact>
    Public Sub StartShowsConnecting()
        Using form As New Form1()
            form.Show()
            Assert.Equal("HE-FM SoftGage", form.Text)
            Assert.Equal("Connecting...", form.RichTextBox1.Text)
            Assert.Equal("Waiting for connection...", form.ToolStripStatusLabel2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NoGaugeAsksUntilOneIsPluggedIn()
        Dim dialogs As Integer
        Dim plugged As Gauge = Nothing
        Using form As New Form1(), answers As IDisposable = Gauge.OnDialog("Connection", Sub(dialog)
                                                                                            dialogs += 1
                                                                                            If dialogs = 2 Then
                                                                                                plugged = New Gauge()
                                                                                                plugged.Send("header1 1234 567")
                                                                                            End If
                                                                                            Gauge.Click(dialog, "OK")
                                                                                        End Sub)
            form.Show()
            Assert.True(Gauge.Pump(Function() plugged IsNot Nothing))
            Assert.True(Connected(form, plugged))
            Assert.Equal(2, dialogs)
        End Using
        plugged.Dispose()
    End Sub
End Class
