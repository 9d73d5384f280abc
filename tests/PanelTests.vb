Imports System.IO

''' <summary>
''' The panel jobs on a live reading of 12.3 from the gauge stand-in: range monitor, hole seeker,
''' offset, Set Difference, and the store with Save and Reset, through Form1's own controls.
''' </summary>
Public Class PanelTests

    ''' <summary>
    ''' This is what "headerhefmnan3 1234 567" shows: the Difference equals the thickness until Set
    ''' Difference is clicked.
    ''' </summary>
    Private Const Reading As String = "Thickness= 12.3    ( 5.6)" & vbNewLine & "Difference= 12.3"

    Private Shared Function ShowingReading(ByVal gauge As Gauge) As Form1
        Dim form As Form1 = LinkTests.Started(gauge, "headerhefmnan3 1234 567")
        Assert.True(LinkTests.Shows(form, Reading))
        Return form
    End Function

    ''' <summary>Clicks Save, answers the save dialog with a new file, and gives its lines.</summary>
    Private Shared Function Saved(ByVal form As Form1) As String()
        ' Each save gets its own temporary file, so the two saves in one test cannot read each
        ' other's lines.
        Dim saveFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Dim answer As Action(Of Form) = Sub(dialog)
                                            ' The file name goes into the first combo box whose
                                            ' style is DropDown, and then the dialog's Save button
                                            ' is clicked.
                                            dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = saveFile
                                            Gauge.Click(dialog, "Save")
                                        End Sub
        ' PerformClick opens the save dialog and returns only after it closes; the poll timer
        ' ticks meanwhile, so it is disposed only after the click.
        Using answers As IDisposable = Gauge.OnDialog("Save As", answer)
            form.Savebutton.PerformClick()
        End Using
        Dim lines() As String = File.ReadAllLines(saveFile)
        ' The file is deleted once it has been read, so no temporary files are left behind.
        File.Delete(saveFile)
        Return lines
    End Function

    <Fact>
    Public Sub RangeMonitorColoursTheBarByTheRange()
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge)
            form.Button1.PerformClick()
            ' Button1 turns the range monitor on; with the reading at 12.3 the bar turns green and
            ' the beeper stays off.
            Assert.True(Gauge.Pump(Function() form.ProgressBar1.ForeColor = Color.Green))
            Assert.False(form.beeper.Enabled)
            ' Setting TextBox2 to 20 puts 12.3 out of range, so the bar turns red and the beeper
            ' starts; a second click turns both off.
            form.TextBox2.Text = "20"
            Assert.True(Gauge.Pump(Function() form.ProgressBar1.ForeColor = Color.Red))
            Assert.True(form.beeper.Enabled)
            form.Button1.PerformClick()
            Assert.Equal(Color.DimGray, form.ProgressBar1.ForeColor)
            Assert.False(form.beeper.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HoleSeekerShowsTheDepthBelowTheThreshold()
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge)
            form.holeenable.PerformClick()
            form.threshtext.Text = "15"
            ' 12.3 − 15 = −2.7.
            Assert.True(Gauge.Pump(Function() form.holetext.Text = "-2.7"))
            ' takethick copies the current thickness into the threshold, so the depth becomes 0.
            form.takethick.PerformClick()
            Assert.Equal("12.3", form.threshtext.Text)
            Assert.True(Gauge.Pump(Function() form.holetext.Text = "0"))
        End Using
    End Sub

    <Fact>
    Public Sub OffsetIsAddedWhileEnabled()
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge)
            form.offsetbutton.PerformClick()
            form.offsettextbox.Text = "1.5"
            ' Both shown values move by 1.5 (12.3 to 13.8 and 5.6 to 7.1), but the Difference
            ' stays 12.3.
            Assert.True(LinkTests.Shows(form, "Thickness= 13.8    ( 7.1)" & vbNewLine & "Difference= 12.3"))
            form.offsetbutton.PerformClick()
            Assert.True(LinkTests.Shows(form, Reading))
        End Using
    End Sub

    <Fact>
    Public Sub SetDifferenceTakesTheCurrentThickness()
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge)
            form.Button3.PerformClick()
            gauge.Send("headerhefmnan3 1000 500")
            ' Set Difference took 12.3 as its base, so the new reading of 10.0 gives a Difference
            ' of 10.0 − 12.3 = −2.3.
            Assert.True(LinkTests.Shows(form, "Thickness= 10.0    ( 5.0)" & vbNewLine & "Difference= -2.3"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheStoredReadingsAndEmptiesTheStore()
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge)
            For stored As Integer = 1 To 3
                form.storebutton.PerformClick()
            Next
            Dim lines() As String = Saved(form)
            ' The file starts with a "0" line, then the three stored readings, then zeros; it has
            ' 1001 lines in all.
            Assert.Equal(New String() {"0", "12.3", "12.3", "12.3", "0"}, lines.Take(5))
            Assert.Equal(1001, lines.Length)
            ' A second save writes only zeros, which shows that saving empties the store.
            Assert.All(Saved(form), Sub(line) Assert.Equal("0", line))
        End Using
    End Sub

    <Fact>
    Public Sub ResetEmptiesTheStore()
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge)
            form.storebutton.PerformClick()
            form.Resetbutton.PerformClick()
            Assert.All(Saved(form), Sub(line) Assert.Equal("0", line))
        End Using
    End Sub

    <Fact>
    Public Sub StoreWarnsFromItsThousandthReading()
        Dim warnings As Integer
        Dim answer As Action(Of Form) = Sub(dialog)
                                            warnings += 1
                                            Gauge.Click(dialog, "OK")
                                        End Sub
        Using gauge As New Gauge(), form As Form1 = ShowingReading(gauge), answers As IDisposable = Gauge.OnDialog("SoftGage", answer)
            ' The first 999 stores give no warning; the 1000th and each one after it open a
            ' "SoftGage" dialog.
            For stored As Integer = 1 To 999
                form.storebutton.PerformClick()
            Next
            Assert.Equal(0, warnings)
            form.storebutton.PerformClick()
            Assert.Equal(1, warnings)
            form.storebutton.PerformClick()
            Assert.Equal(2, warnings)
        End Using
    End Sub
End Class
