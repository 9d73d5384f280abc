' Reads thickness packets from a serial instrument and shows them on a Windows form with a
' progress bar, a range alarm, a hole alarm and a buffer of stored readings that can be written to
' a text file. SerialPort1_DataReceived parses each packet into shared fields (carattere1 to 3,
' pack1 to 8, status) and resets the link counter. Timer1_Tick turns those fields into the
' displayed reading spessore and decides which controls are visible. Timer2 and holetimer compare
' spessore with user limits, and both start or stop the same beeper timer. When Timer1 counts more
' than 100 ticks without a recognised packet, it calls connessione, which finds the port by its
' description and reopens it.
Imports System.IO
Imports System.IO.Ports


Public Class Form1
    Dim spessore As Single
    Dim spessoreminimo As Single
    ''' <summary>
    ''' Indices 0 to 1000, so 1001 slots. storebutton_Click fills them from index 1 upward, and
    ''' Savebutton_Click writes every slot, zeros included.
    ''' </summary>
    Private tosave() As Single = New Single(1000) {}
    Dim carattere1 As String
    Dim carattere2 As Int32
    Dim carattere3 As Int32
    ''' <summary>
    ''' Timer1 ticks since the last recognised packet. Above 100, Timer1_Tick searches for the
    ''' device again.
    ''' </summary>
    Dim linkstatuscounter As Int32
    ''' <summary>
    ''' Chooses the display branch in Timer1_Tick. The receive handler sets "ok", "debug" or
    ''' "outofrange", or empty text for an unknown header.
    ''' </summary>
    Dim status As String
    Dim salvato As Int32
    Dim spessorehighbyte As Int32
    Dim spessorelowbyte As Int32
    Dim minimohighbyte As Int32
    Dim minimolowbyte As Int32
    Dim pack1 As Int32
    Dim pack2 As Int32
    Dim pack3 As Int32
    Dim pack4 As Int32
    Dim pack5 As Int32
    Dim pack6 As Int32
    Dim pack7 As Int32
    Dim pack8 As Int32
    ''' <summary>
    ''' Reference reading for the Difference line, set by Button3_Click. It is zero until that
    ''' button is pressed.
    ''' </summary>
    Dim diff_ini As Single
    ''' <summary>
    ''' Last index written in tosave; 0 means nothing is stored.
    ''' </summary>
    Dim conta As Int32

    Public WithEvents SerialPort As New EnhancedSerialPort.SerialPort

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
        If SerialPort1.IsOpen = True Then
            ' Sends "z" to the device while the port is still open, before its buffers are dropped
            ' and it is closed.
            SerialPort1.WriteLine("z")
            SerialPort1.DiscardOutBuffer()
            SerialPort1.DiscardInBuffer()
            SerialPort1.Close()
        End If
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBox1.Text = "Connecting..."
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' carattere2 and carattere3 are raw integers. Dropping the last digit and dividing by 10
        ' leaves one decimal: 1234 becomes Int(123.4)/10 = 12.3. A pb3 packet is multiplied by 10
        ' on receipt, so raw 300 arrives as 3000 and shows as 30.0.
        spessore = carattere2
        spessoreminimo = carattere3
        spessore = Int(spessore / 10) / 10
        spessoreminimo = Int(spessoreminimo / 10) / 10
        Dim debug As Int32
        ' Joins the four saved bytes into one Int32, with pack8 most significant and pack5 least.
        ' Only the debug display uses it.
        debug = (pack8 << 24) + (pack7 << 16) + (pack6 << 8) + pack5
        Dim difference As Single
        ' Taken before the offset is added, so Difference ignores the offset, in the same way that
        ' Button3_Click takes diff_ini.
        difference = spessore - diff_ini

        ' The label colour is the offset on/off flag set by offsetbutton_Click, so recolouring
        ' offsettitle changes whether the offset is applied. Val gives 0 for empty or non-numeric
        ' text.
        If offsettitle.ForeColor = Color.Red Then
            spessore = spessore + Val(offsettextbox.Text)
            spessoreminimo = spessoreminimo + Val(offsettextbox.Text)
        End If
        ' An empty status, from an unknown header or after an out-of-range message, matches no
        ' case, so the text box keeps its last message.
        Select Case status

            Case "voltage"
                RichTextBox1.Text = " voltage error! Please unplug the unit and restart"


            Case "debug"
                ' In debug mode spessore holds the second 32-bit value, pack4 most significant,
                ' and the bar is set to 0 further down.
                spessore = (pack4 << 24) + (pack3 << 16) + (pack2 << 8) + pack1
                RichTextBox1.Text = "ADC = " & spessore & "saved : " & debug

            Case "outofrange"
                RichTextBox1.Text = " Out of range !"
                ProgressBar1.Value = ProgressBar1.Maximum
                ' Clearing status stops the next tick from repeating this branch, so the message
                ' stays until a recognised packet arrives. The 300 ms pause runs on the UI thread.
                status = ""
                System.Threading.Thread.Sleep(300)
            Case "ok"


                ' Each header type sets which extra controls are visible. an1, an2 and header1
                ' hide the Difference line and the hole controls. an3, pb3 and header3 show them
                ' all. header2 shows the hole controls but hides Button3 and holeenable.
                If carattere1 = "headerhefmnan2" Or carattere1 = "headerhefmnan1" Then

                    RichTextBox1.Text = "Thickness= " + Format(spessore, "#0.0") + "    ( " + Format(spessoreminimo, "#0.0") + ")"
                    Button3.Hide()
                    holeenable.Hide()
                    holesound.Hide()
                    holetext.Hide()
                    threshtext.Hide()
                    takethick.Hide()
                    Label5.Hide()
                    Label3.Hide()
                    Label4.Hide()
                    holetitle.Hide()
                End If


                If carattere1 = "headerhefmnan3" Then

                    RichTextBox1.Text = "Thickness= " + Format(spessore, "#0.0") + "    ( " + Format(spessoreminimo, "#0.0") + ")" & vbNewLine & "Difference= " + Format(difference, "#0.0")
                    Button3.Show()
                    holeenable.Show()
                    holesound.Show()
                    holetext.Show()
                    threshtext.Show()
                    takethick.Show()
                    Label5.Show()
                    Label3.Show()
                    Label4.Show()
                    holetitle.Show()
                End If

                If carattere1 = "headerhefmnpb3" Then

                    ' Only this packet type changes the bar's Maximum, and no shown code sets it
                    ' back, so the scale stays 0 to 120 from then on.
                    ProgressBar1.Maximum = 120
                    RichTextBox1.Text = "Thickness= " + Format(spessore, "#0.0") + "    ( " + Format(spessoreminimo, "#0.0") + ")" & vbNewLine & "Difference= " + Format(difference, "#0.0")
                    Button3.Show()
                    holeenable.Show()
                    holesound.Show()
                    holetext.Show()
                    threshtext.Show()
                    takethick.Show()
                    Label5.Show()
                    Label3.Show()
                    Label4.Show()
                    holetitle.Show()


                End If
                If carattere1 = "header3" Then

                    RichTextBox1.Text = "Thickness= " + Format(spessore, "#0.0") + "    ( " + Format(spessoreminimo, "#0.0") + ")" & vbNewLine & "Difference= " + Format(difference, "#0.0")
                    Button3.Show()
                    holeenable.Show()
                    holesound.Show()
                    holetext.Show()
                    threshtext.Show()
                    takethick.Show()
                    Label5.Show()
                    Label3.Show()
                    Label4.Show()
                    holetitle.Show()

                End If

                If carattere1 = "header2" Then
                    RichTextBox1.Text = "Thickness= " + Format(spessore, "#0.0") + "    ( " + Format(spessoreminimo, "#0.0") + ")"
                    Button3.Hide()
                    holeenable.Hide()
                    holesound.Show()
                    holetext.Show()
                    threshtext.Show()
                    takethick.Show()
                    Label5.Show()
                    Label3.Show()
                    Label4.Show()
                    holetitle.Show()
                End If
                If carattere1 = "header1" Then
                    RichTextBox1.Text = "Thickness= " + Format(spessore, "#0.0") + "    ( " + Format(spessoreminimo, "#0.0") + ")"
                    Button3.Hide()
                    holeenable.Hide()
                    holesound.Hide()
                    holetext.Hide()
                    threshtext.Hide()
                    takethick.Hide()
                    Label5.Hide()
                    Label3.Hide()
                    Label4.Hide()
                    holetitle.Hide()
                End If


        End Select

        If status <> "debug" Then

            ' ProgressBar.Value must lie between Minimum and Maximum (0 to 52, or 120 after a pb3
            ' packet), so the reading is held to them; the Single is rounded to Integer.
            ProgressBar1.Value = Math.Max(ProgressBar1.Minimum, Math.Min(ProgressBar1.Maximum, spessore))

        Else

            ProgressBar1.Value = 0

        End If

        linkstatuscounter = linkstatuscounter + 1
        ' Each recognised packet resets the counter in SerialPort1_DataReceived; an unknown header
        ' does not. After more than 100 ticks without one, the port is searched for and reopened.
        If linkstatuscounter > 100 Then

            ToolStripStatusLabel2.Text = "Waiting for connection..."
            RichTextBox1.Text = "Connecting..."
            connessione(sender, e)


        Else
            ToolStripStatusLabel2.Text = "Connected to HE_FM on  " & SerialPort1.PortName
        End If

    End Sub
    ''' <summary>
    ''' Runs on a serial worker thread, not the UI thread, so it only fills fields; Timer1_Tick
    ''' reads them and updates the controls. Every recognised packet resets linkstatuscounter, the
    ''' link watchdog.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Try

            carattere1 = ""
            ' Each packet begins with a header line. The values that follow are read as text lines
            ' for header1 to 3 and as raw bytes for the hefmn headers.
            carattere1 = SerialPort1.ReadLine()

            Select Case carattere1

                Case "header1"
                    ' Assigning ReadLine's text to an Int32 converts it. Non-numeric text throws
                    ' and goes to the Catch below.
                    carattere2 = SerialPort1.ReadLine
                    carattere3 = SerialPort1.ReadLine
                    ' Drops whatever followed the packet, so the next DataReceived starts reading
                    ' at a header line.
                    SerialPort1.DiscardInBuffer()
                    status = "ok"
                    linkstatuscounter = 0


                Case "header2"
                    carattere2 = SerialPort1.ReadLine
                    carattere3 = SerialPort1.ReadLine
                    SerialPort1.DiscardInBuffer()
                    status = "ok"
                    linkstatuscounter = 0

                Case "header3"
                    carattere2 = SerialPort1.ReadLine
                    carattere3 = SerialPort1.ReadLine
                    SerialPort1.DiscardInBuffer()
                    status = "ok"
                    linkstatuscounter = 0

                Case "headerhefmnpb3"
                    ' Low byte first: bytes 44 and 1 give (1 << 8) + 44 = 300, stored as 3000 so
                    ' that Timer1_Tick's scaling shows 30.0. This packet has no minimum, so
                    ' carattere3 is 0.
                    spessorelowbyte = SerialPort1.ReadByte
                    spessorehighbyte = SerialPort1.ReadByte

                    carattere2 = (spessorehighbyte << 8) + spessorelowbyte
                    carattere2 = carattere2 * 10
                    carattere3 = 0
                    SerialPort1.DiscardInBuffer()
                    linkstatuscounter = 0
                    status = "ok"

                Case "headerhefmnan1"
                    ' Thickness and minimum each arrive as two bytes, low first. Bytes 16 and 39
                    ' give 39*256 + 16 = 10000, which Timer1_Tick shows as 100.0.
                    spessorelowbyte = SerialPort1.ReadByte
                    spessorehighbyte = SerialPort1.ReadByte
                    minimolowbyte = SerialPort1.ReadByte
                    minimohighbyte = SerialPort1.ReadByte
                    carattere2 = (spessorehighbyte << 8) + spessorelowbyte
                    carattere3 = (minimohighbyte << 8) + minimolowbyte
                    SerialPort1.DiscardInBuffer()
                    linkstatuscounter = 0
                    status = "ok"
                Case "headerhefmnan2"
                    spessorelowbyte = SerialPort1.ReadByte
                    spessorehighbyte = SerialPort1.ReadByte
                    minimolowbyte = SerialPort1.ReadByte
                    minimohighbyte = SerialPort1.ReadByte
                    carattere2 = (spessorehighbyte << 8) + spessorelowbyte
                    carattere3 = (minimohighbyte << 8) + minimolowbyte
                    SerialPort1.DiscardInBuffer()
                    linkstatuscounter = 0
                    status = "ok"
                Case "headerhefmnan3"
                    spessorelowbyte = SerialPort1.ReadByte
                    spessorehighbyte = SerialPort1.ReadByte
                    minimolowbyte = SerialPort1.ReadByte
                    minimohighbyte = SerialPort1.ReadByte
                    carattere2 = (spessorehighbyte << 8) + spessorelowbyte
                    carattere3 = (minimohighbyte << 8) + minimolowbyte
                    SerialPort1.DiscardInBuffer()
                    linkstatuscounter = 0
                    status = "ok"
                Case "debugxnano"
                    ' Eight bytes arrive. The first four become the debug value (pack5 lowest) and
                    ' the next four become the ADC value (pack1 lowest).
                    pack5 = SerialPort1.ReadByte
                    pack6 = SerialPort1.ReadByte
                    pack7 = SerialPort1.ReadByte
                    pack8 = SerialPort1.ReadByte
                    pack1 = SerialPort1.ReadByte
                    pack2 = SerialPort1.ReadByte
                    pack3 = SerialPort1.ReadByte
                    pack4 = SerialPort1.ReadByte
                    SerialPort1.DiscardInBuffer()
                    linkstatuscounter = 0
                    status = "debug"

                Case "outofrange "

                    SerialPort1.DiscardInBuffer()
                    linkstatuscounter = 0
                    status = "outofrange"

                Case Else
                    ' For an unknown header, status is cleared and the link counter is not reset.
                    status = ""


                    SerialPort1.DiscardInBuffer()

            End Select


        Catch ex As Exception
            ' A failed read or conversion shows this message box from the receive thread. Fields
            ' assigned before the failure keep their new values.
            MsgBox("Error 202 unplug all and reboot." & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim maximum As Single
        Dim minimum As Single
        minimum = Val(TextBox2.Text)
        maximum = Val(TextBox1.Text)
        ' spessore is the last value computed by Timer1_Tick, offset included. Val gives 0 for
        ' empty text, so with both boxes empty any reading above 0 counts as out of range.
        If spessore < minimum Or spessore > maximum Then
            ProgressBar1.ForeColor = Color.Red

            ' holetimer_Tick also starts and stops this beeper, so each alarm can override the
            ' other's state.
            beeper.Start()
        Else
            ProgressBar1.ForeColor = Color.Green
            beeper.Stop()
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Timer2.Enabled = False Then
            Timer2.Enabled = True
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            Button1.Text = "Disable"
            rangemonitorlabel.ForeColor = Color.Red

        Else
            Timer2.Enabled = False
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            Button1.Text = "Enable"
            ' Stops the beeper directly, because Timer2 will no longer stop it.
            beeper.Enabled = False
            rangemonitorlabel.ForeColor = Color.LightGreen
            ProgressBar1.ForeColor = Color.DimGray
        End If
    End Sub

    Private Sub beeper_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beeper.Tick
        ' The beeper timer only sets the rhythm. A tone sounds only when one of the two check
        ' boxes is ticked.
        If beepcontrol.Checked = True Or holesound.Checked = True Then Console.Beep()
    End Sub

    Private Sub holeenable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles holeenable.Click
        If holetimer.Enabled = False Then
            holetimer.Enabled = True
            holetext.Enabled = True
            threshtext.Enabled = True
            holeenable.Text = "Disable"
            takethick.Enabled = True
            holetitle.ForeColor = Color.Red

        Else
            holetimer.Enabled = False
            holetext.Enabled = False
            threshtext.Enabled = False
            holeenable.Text = "Enable"
            ' Stops any beep still running once holetimer no longer controls it.
            beeper.Enabled = False
            holetitle.ForeColor = Color.LightGreen
            takethick.Enabled = False


        End If
    End Sub

    Private Sub holetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles holetimer.Tick
        Dim threshold As Single

        threshold = Val(threshtext.Text)
        ' Below the threshold the box shows the signed gap: 2.5 against 3.0 gives -0.5. Otherwise
        ' it shows 0.
        If spessore < threshold Then
            holetext.Text = Format(spessore - threshold, "#0.0")
            beeper.Start()
        Else
            holetext.Text = 0
            beeper.Stop()
        End If
    End Sub

    Private Sub takethick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles takethick.Click
        ' Copies the current reading, offset included when it is on, into the hole threshold, so
        ' the alarm sounds once the reading drops below it.
        threshtext.Text = spessore

    End Sub

    Private Sub offsetbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles offsetbutton.Click
        ' The label colour is the on/off state. Any colour other than LightGreen takes the Else
        ' branch and turns the offset off.
        If offsettitle.ForeColor = Color.LightGreen Then
            offsettitle.ForeColor = Color.Red
            offsetbutton.Text = "Disable"
            offsettextbox.Enabled = True
        Else
            offsettextbox.Enabled = False
            offsettitle.ForeColor = Color.LightGreen
            offsetbutton.Text = "Enable"
        End If

    End Sub

    Private Sub storebutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles storebutton.Click
        ' The counter is incremented before storing, so the first reading goes to index 1 and
        ' index 0 stays 0. At 1000 the warning appears and conta drops to 999, so each later press
        ' overwrites index 1000.
        conta = conta + 1
        tosave(conta) = spessore
        If conta = 1000 Then
            MsgBox("you have reched the maximum element number", MsgBoxStyle.Exclamation)
            conta = 999
        End If
    End Sub

    Private Sub Savebutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Savebutton.Click
        Dim dlg As SaveFileDialog = New SaveFileDialog()
        ' A cancelled dialog keeps the buffer and counter. Only a completed save clears them.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim newcount As Int32
            Dim outfile As New StreamWriter(dlg.FileName)
            ' Writes all 1001 slots, one number per line, in the current culture's number format.
            ' Unused slots come out as 0.
            For newcount = 0 To tosave.Length - 1
                outfile.WriteLine(tosave(newcount))
            Next newcount
            outfile.Close()

            ' ritorna tutto a zero
            conta = 0
            For conta = 0 To 1000
                tosave(conta) = 0
            Next conta
            conta = 0
        End If

    End Sub

    Private Sub Resetbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Resetbutton.Click

        conta = 0
        ' Clears the buffer and counter without writing anything.
        For conta = 0 To 1000
            tosave(conta) = 0
        Next conta
        conta = 0

    End Sub

    ''' <summary>
    ''' Finds the instrument by its port description, opens that port and re-enables Timer1.
    ''' Timer1_Tick's link counter calls it.
    ''' </summary>
    Public Sub connessione(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rispetta As Boolean

        ' Runs once, except that OK on the device-missing prompt repeats the search. Exit While
        ' ends the loop after any open attempt, whether it succeeded or failed.
        While True

            Dim controllo As String = ""
            Dim I1 As Integer
            Dim I2 As Integer
            Dim strLength As Integer

            ' Stops the watchdog ticks while searching; Timer1 is enabled again once the port
            ' opens or the try fails.
            Timer1.Enabled = False
            Try

                Dim portnames() As String
                Dim index As Int16
                Dim portnames2() As String
                portnames = SerialPort.PortDescriptions

                portnames2 = SerialPort.GetPortNames

                ToolStripStatusLabel2.Text = "Waiting for connection..."

                ComboBox1.Items.Clear()

                ' ricerca della porta seriale
                For index = 0 To portnames.Length - 1

                    ' Takes the first description that begins with "Silicon" or "USB Serial". The
                    ' second kind also sets rispetta, which changes where the bracket search
                    ' starts and sends "w" after opening.
                    ComboBox1.Items.Add(portnames(index))

                    If Mid(ComboBox1.Items.Item(index), 1, 7) = "Silicon" Then
                        controllo = ComboBox1.Items.Item(index)
                        Exit For
                    End If

                    If Mid(ComboBox1.Items.Item(index), 1, 10) = "USB Serial" Then
                        controllo = ComboBox1.Items.Item(index)
                        rispetta = True
                        Exit For
                    End If

                Next
                If controllo = "" Then
                    If SerialPort1.IsOpen = True Then
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Close()
                    End If
                    Dim result As MsgBoxResult = MsgBox("Device not present.Please connect and click ok or exit.", MsgBoxStyle.OkCancel, "Connection")
                    Select Case result
                        Case MsgBoxResult.OK
                            ' OK repeats the search from the top. Cancel ends the whole
                            ' application through End.
                            Continue While
                        Case MsgBoxResult.Cancel
                            End
                    End Select

                End If
                ' ricerca univoca della parentesi corrispondente
                Dim I As Integer
                I1 = 0
                I2 = 0
                strLength = controllo.Length


                If rispetta = True Then
                    ' For these descriptions the search for "(" starts at the 53rd character, so
                    ' brackets earlier in the text are skipped.
                    For I = 53 To strLength
                        If Mid(controllo, I, 1) = "(" Then
                            I1 = I
                            Exit For
                        End If
                    Next

                Else
                    For I = 1 To strLength
                        If Mid(controllo, I, 1) = "(" Then
                            I1 = I
                            Exit For
                        End If
                    Next

                End If

                ' Looks for the first ")" after the "(" that was found. I2 stays 0 if there is
                ' none.
                For I = I1 + 1 To strLength
                    If Mid(controllo, I, 1) = ")" Then
                        I2 = I
                        Exit For
                    End If
                Next
                If I1 = 0 Or I2 = 0 Or I2 = I1 + 1 Then
                    TextBox1.Text = "error"
                End If

                ' The port name is the text between the brackets, taken from I1+1 with length
                ' I2-I1-1: "... (COM3)" gives COM3.
                Dim porta As String = Mid(controllo, I1 + 1, I2 - I1 - 1)
                ' Closes any open port first, because PortName cannot be changed while a
                ' SerialPort is open.
                If SerialPort1.IsOpen Then
                    SerialPort1.DiscardInBuffer()
                    System.Threading.Thread.Sleep(2)
                    SerialPort1.Close()


                End If

                SerialPort1.PortName = porta

                System.Threading.Thread.Sleep(2) 'Take a small break before attempting to use that Serial Port
                SerialPort1.Open()


                If rispetta = True Then
                    ' Sends "w" only to devices found through a "USB Serial" description.
                    SerialPort1.WriteLine("w")


                End If
                Timer1.Enabled = True
            Catch ex As Exception
                ' Any failure leaves the search to the next Timer1 tick, whose watchdog calls this
                ' again, so the window keeps working between tries.
                Timer1.Enabled = True
            End Try

            Exit While


        End While

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Reference for the Difference line, taken without the offset as the reading it is
        ' compared with in Timer1_Tick.
        diff_ini = spessore
        If offsettitle.ForeColor = Color.Red Then diff_ini = diff_ini - Val(offsettextbox.Text)
    End Sub
End Class
