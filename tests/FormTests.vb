''' <summary>
''' Each test drives a real FrmNixie8Tube whose port is one end of a socat pty pair; Clock reads and
''' writes the other end as the clock would.
''' </summary>
Public Class FormTests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly Socat As Process
    ''' <summary>
    ''' Clock is a second AxMSComm on the other pty end; its Input gives what the form wrote to
    ''' Comm1.
    ''' </summary>
    Private ReadOnly Clock As New AxMSCommLib.AxMSComm
    Private ReadOnly Form As New FrmNixie8Tube
    ''' <summary>
    ''' Clock.Input clears its buffer on each read, so everything read is kept here across Until and
    ''' Hear calls.
    ''' </summary>
    Private Heard As String = ""

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' socat joins two raw ptys so bytes written to com1 come out of clock and the other way
        ' round; echo=0 keeps the form's own output from coming back to it.
        Socat = Process.Start("socat", "pty,raw,echo=0,link=" & Folder & "/com1 pty,raw,echo=0,link=" & Folder & "/clock")
        Until(Function() IO.File.Exists(Folder & "/com1") AndAlso IO.File.Exists(Folder & "/clock"))
        ' The stub reads COM1 when a port opens, so this order matters: Clock opens the clock end
        ' first, and the form's Comm1 later opens com1 when Command2 is pressed.
        Environment.SetEnvironmentVariable("COM1", Folder & "/clock")
        Clock.PortOpen = True
        Environment.SetEnvironmentVariable("COM1", Folder & "/com1")
        ' Show raises Load, which fills the lists and date combos and points File1 at the
        ' application folder.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Socat.Kill()
        IO.Directory.Delete(Folder, True)
    End Sub

    ' Runs the form's timers until done is true or the seconds have passed, keeping what the clock heard.
    Private Function Until(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim limit = Now.AddSeconds(seconds)
        ' DoEvents on this thread lets the form's timers tick; without it Timer1, Timer3 and
        ' Timer5 never run during a test.
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            Heard &= Clock.Input
        Loop
        ' done is asked once more after the loop, so a condition met just as time ran out still
        ' counts.
        Return done()
    End Function

    Private Function Hear(ByVal count As Integer) As String
        ' Hear returns everything heard so far, which may be more than count, so a stray extra
        ' command makes the Assert.Equal calls fail.
        Until(Function() Heard.Length >= count)
        Return Heard
    End Function

    Private Sub Press(ByVal c As Control)
        ' OnClick is protected, so it is called by reflection; the call is virtual, so a CheckBox
        ' toggles its state as on a real click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Command10SendsTheTypedCommand()
        Press(Form.Command2)
        Form.Text6.Text = "8" : Form.Text2.Text = "1" : Form.Text3.Text = "5"
        Press(Form.Command10)
        ' Command10 joins "t", 8, 1 and 5, and Command38 writes the four characters one at a time.
        Assert.Equal("t815", Hear(4))
    End Sub

    <Fact>
    Public Sub Command12SendsTheDateDigitByDigit()
        Press(Form.Command2)
        Form.Combo4.Text = "2031" : Form.Combo5.Text = "3" : Form.Combo6.Text = "9"
        Press(Form.Command12)
        ' Text13 becomes "20310309", and tube i gets "t3", then i, then digit i: eight commands of
        ' four characters, 32 in all.
        Assert.Equal("t312t320t333t341t350t363t370t389", Hear(32))
    End Sub

    <Fact>
    Public Sub WhatArrivesShowsInList1AndAQuietTickAddsNothing()
        Press(Form.Command2)
        Clock.Output = "12:34"
        Assert.True(Until(Function() Form.List1.Items.Count > 0))
        ' The one-second wait shows that quiet Timer1 ticks add no empty items.
        Assert.False(Until(Function() Form.List1.Items.Count > 1, 1))
        Assert.Equal("12:34", Form.List1.Items(0))
    End Sub

    <Fact>
    Public Sub Command32PlaysAFileOneLineATickThenStops()
        IO.File.WriteAllText(Folder & "/a.csv", "1,2" & vbLf & "34" & vbLf)
        Press(Form.Command2)
        Form.File1.Path = Folder
        Form.Text14.Text = "a.csv"
        ' Restarting Timer3 makes its first tick a full interval after Command32 sends the first
        ' line.
        Form.Timer3.Stop() : Form.Timer3.Start() ' the next line comes a whole tick after the first
        Press(Form.Command32)
        Assert.True(Form.Check3.Checked)
        Assert.True(Until(Function() Not Form.Check3.Checked AndAlso Heard.Length >= 16))
        ' Commas are dropped, so line "1,2" gives t311 t322, and line "34" gives t313 t324. After
        ' that line EOF is reached, and Command44 unchecks Check3.
        Assert.Equal("t311t322t313t324", Heard)
    End Sub

    <Fact>
    Public Sub Command32SaysFileErrorForNoNameAMissingAndAnEmptyFile()
        Press(Form.Command32)
        Assert.Equal("File Error", Form.Text15.Text)
        Form.Text15.Text = ""
        ' Load pointed File1 at the application folder, so Dir finds no none.csv there.
        Form.Text14.Text = "none.csv"
        Press(Form.Command32)
        Assert.Equal("File Error", Form.Text15.Text)
        IO.File.WriteAllText(Folder & "/empty.csv", "")
        IO.File.WriteAllText(Folder & "/one.csv", "7")
        IO.File.WriteAllText(Folder & "/two.csv", "5" & vbLf & "6")
        Form.File1.Path = Folder
        Form.Text15.Text = ""
        Form.Text14.Text = "empty.csv"
        Press(Form.Command32)
        Assert.Equal("File Error", Form.Text15.Text)
        ' The empty file was closed again, so the next one opens; a file loaded while another plays
        ' stops that one first.
        Press(Form.Command2)
        Form.Text14.Text = "two.csv"
        ' No tick runs between the two presses, so two.csv's t315 is cleared from List2 before it
        ' is sent. one.csv's only line reaches EOF, so Check3 ends unchecked.
        Press(Form.Command32)
        Form.Text14.Text = "one.csv"
        Press(Form.Command32)
        Assert.False(Form.Check3.Checked)
        Assert.Equal("t317", Hear(4))
    End Sub

    <Fact>
    Public Sub KeypadsPickTubeThenSendDigit()
        Press(Form.Command2)
        ' Button8's caption goes to Text2 and Command41's to Text3; Command31 then writes "t",
        ' "3", Text2 and Text3 separately.
        Press(Form.Button8)
        Press(Form.Command41)
        Assert.Equal("t337", Hear(4))
    End Sub

    <Fact>
    Public Sub Button1SendsTheTimeToTubesOneToSix()
        Press(Form.Command2)
        Press(Form.Button1)
        Hear(24)
        Dim expected = ""
        For n As Short = 0 To 5
            ' The expected text is built from Text5 after the press, so the test does not depend
            ' on the time of day.
            expected &= "t3" & n + 1 & Form.Text5(n).Text
        Next
        Assert.Equal(24, Heard.Length)
        Assert.Equal(expected, Heard)
    End Sub

    <Fact>
    Public Sub Button2TestsEveryTubeWithEachDigit()
        Press(Form.Command2)
        Press(Form.Button2)
        Dim expected = ""
        For digit = 0 To 9
            For tube = 1 To 8
                expected &= "t3" & tube & digit
            Next
        Next
        ' Ten digits times eight tubes gives 80 commands of 4 characters each: 320.
        Assert.Equal(expected, Hear(320))
        Assert.True(Until(Function() Not Form.Timer5.Enabled, 1)) ' at the end of List2
    End Sub

    <Fact>
    Public Sub Button3StopsTheListBeforeItsEnd()
        Press(Form.Command2)
        Press(Form.Button2)
        Hear(8)
        Press(Form.Button3)
        Until(Function() False, 1)
        ' TextBox1 counts the items Timer5 sent, so four characters were heard for each one; 316
        ' is one item short of the whole list.
        Assert.Equal(CInt(Form.TextBox1.Text) * 4, Heard.Length)
        Assert.InRange(Heard.Length, 8, 316)
    End Sub

    <Fact>
    Public Sub Timer5StopsWhenThePortCloses()
        Press(Form.Command2)
        Press(Form.Button2)
        Hear(8)
        ' Command3 closes the port, and the next Timer5 tick finds it closed and turns itself off.
        Press(Form.Command3)
        Assert.True(Until(Function() Not Form.Timer5.Enabled, 1))
    End Sub

    <Fact>
    Public Sub Label5OpensThenClosesThePort()
        Press(Form.Label5)
        Assert.True(Form.Comm1.PortOpen)
        ' Command2 checks PortOpen before opening, so the stub's throw on reopening an open port
        ' is not reached.
        Press(Form.Command2) ' Open again while open leaves it open
        Assert.True(Form.Comm1.PortOpen)
        Press(Form.Label5)
        Assert.False(Form.Comm1.PortOpen)
    End Sub

    <Fact>
    Public Sub LoadPutsTodayInTheDateLists()
        Dim expected = {Today.Year.ToString(), Today.Month.ToString(), Today.Day.ToString()}
        Assert.Equal(expected, {Form.Combo4.Text, Form.Combo5.Text, Form.Combo6.Text})
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Command15 takes the indexes from Year, Month and Day, not from the date's text, so a
        ' month-first culture gives the same lists.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US") ' month first
        Try
            Press(Form.Command15)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal(expected, {Form.Combo4.Text, Form.Combo5.Text, Form.Combo6.Text})
    End Sub

    <Fact>
    Public Sub Check2SendsItsBitMaskWithTheLevelThatWraps()
        Press(Form.Command2)
        Form.Text9(3).Text = "5"
        Press(Form.Command20) ' the level steps down from 0 and wraps to 9
        ' Command20 sends all three slots through Command19: mask slot 1 sends 0, level slot 2 has
        ' wrapped to 9, and slot 3 sends 5.
        Assert.Equal("t710t729t735", Hear(12))
        ' Checking box 2 makes the mask 4 and resends all three slots, so t714 follows the first
        ' twelve characters.
        Press(Form.Check2(2))
        Assert.Equal("t710t729t735t714t729t735", Hear(24))
    End Sub
End Class
