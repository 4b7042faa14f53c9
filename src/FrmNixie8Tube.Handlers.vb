' Drives an eight-tube display over the serial port Comm1 by writing short text commands, such as
' "t3" plus tube number plus digit, built from clock time, date, file lines, test patterns and
' manual picks. Most paths fill List2 and call Button4, which starts Timer5; Timer5 then writes
' one entry a tick from the index kept in TextBox1. Single commands instead go through Command10
' and Command38, which send Text15 one character at a time. Comm1 must be opened with Command2 or
' Label5 first, or the sending methods show "Port closed". Timer1 polls incoming text into List1,
' and file playback shares file number 1 and the Check3 flag between Command32, Command33 and
' Command44.
Imports VB = Microsoft.VisualBasic
Partial Friend Class FrmNixie8Tube
	Inherits System.Windows.Forms.Form

	Public WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents Timer4 As System.Windows.Forms.Timer
	''' <summary>
	''' Its ticks drain List2 into the port, and it stays enabled until Timer5_Tick finds the queue
	''' done or the port closed, or Button3 stops it.
	''' </summary>
	Public WithEvents Timer5 As System.Windows.Forms.Timer
	''' <summary>
	''' Command10 checks it before a send and Command38 unchecks it when its character loop ends.
	''' </summary>
	Public WithEvents CheckBox2 As System.Windows.Forms.CheckBox
	Public WithEvents Button2 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Button3 As System.Windows.Forms.Button
	Public WithEvents Button4 As System.Windows.Forms.Button
	Public WithEvents Button5 As System.Windows.Forms.Button
	Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Button6 As System.Windows.Forms.Button
	Public WithEvents Button7 As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Button8 As System.Windows.Forms.Button
	Public WithEvents Button11 As System.Windows.Forms.Button
	Public WithEvents Button12 As System.Windows.Forms.Button
	Public WithEvents Button13 As System.Windows.Forms.Button

#Region "Code originally in Form1.frm"
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		Dim Index As Short = Check2.GetIndex(eventSender)
		Dim x As Object
		Dim i As Object
		i = 0
        ' The three boxes form a 3-bit number, box x worth 2^x: boxes 0 and 2 checked give 1 + 4 =
        ' 5, which goes into Text9(1) before Command19 resends all three "t7" values.
        For x = 0 To 2
            If Check2(x).CheckState Then i = i + 2 ^ x
        Next x
        Text9(1).Text = i
        Command19_Click(Command19, New System.EventArgs())
	End Sub
	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
        ' Both patterns work with Command33, which drops commas, so a .csv line and a .txt line of
        ' digits play the same way.
        If Check5.CheckState Then File1.Pattern = "*.txt" Else File1.Pattern = "*.csv"
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Text1 is cleared after writing so callers such as Command16 and Command31 load a fresh
		' value each time; with the port closed it keeps its text.
		If Comm1.PortOpen Then
			Comm1.Output = Text1.Text
			Text1.Text = ""
		Else
			MsgBox("Port closed")
		End If
	End Sub
	Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
        Dim temp As String
        ' Builds "t" + Text6 + Text2 + Text3; with 8, 2 and 5 that is "t825", length 4. Text17
        ' counts characters already sent and is reset so Command38 starts at the first one.
        temp = "t"
        temp = temp & Text6.Text
        temp = temp & Text2.Text
        temp = temp & Text3.Text
        Text15.Text = temp
        Text16.Text = Len(temp)
        Text17.Text = 0
        CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Command38_Click(Command38, New System.EventArgs())
	End Sub
	Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
        ' The time is read once, so every digit comes from the same second.
        Dim t As String = TimeString
        Text4.Text = t
        ' Digits reach Text5 only while Check1 is checked; Button1 checks it before calling.
        If Check1.CheckState Then
            ' TimeString is "HH:mm:ss", so positions 3 and 6 are colons and are skipped:
            ' "14:05:09" gives 1, 4, 0, 5, 0, 9 in Text5(0) to Text5(5).
            Text5(0).Text = VB.Mid(t, 1, 1)
            Text5(1).Text = VB.Mid(t, 2, 1)
            Text5(2).Text = VB.Mid(t, 4, 1)
            Text5(3).Text = VB.Mid(t, 5, 1)
            Text5(4).Text = VB.Mid(t, 7, 1)
            Text5(5).Text = VB.Mid(t, 8, 1)
        End If
	End Sub
	Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
        Dim i As Object, t As String
        Dim d As String
        Text13.Text = ""
        d = Combo4.Text
        ' Padding with zeros and keeping the right end fixes each width: month "3" becomes "03",
        ' so 2031, 3, 7 gives "20310307", one digit per tube.
        d = VB.Right("0000" & d, 4)
        Text13.Text = Text13.Text & d
        d = Combo5.Text
        d = VB.Right("0000" & d, 2)
        Text13.Text = Text13.Text & d
        d = Combo6.Text
        d = VB.Right("0000" & d, 2)
        Text13.Text = Text13.Text & d
        List2.Items.Clear()
        ' Tube i + 1 gets character i + 1 of Text13, so "20310307" queues "t312", "t320" and so
        ' on; Text2 ends at 8.
        For i = 0 To 7
            t = "t3"
            t = t & Trim(Str(i + 1))
            Text2.Text = i + 1
            t = t & Mid(Text13.Text, i + 1, 1)
            List2.Items.Add((t))
        Next i
        ' The queue index is reset before Button4 starts Timer5, so sending begins at the first
        ' entry.
        TextBox1.Text = 0
        Button4_Click(Button4, New System.EventArgs())
	End Sub
	Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click
        ' Both lists get the same five choices in the same order, so an index means the same
        ' interval in either.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(("Nothing"))
        ComboBox1.Items.Add(("5 minutes"))
        ComboBox1.Items.Add(("10 minutes"))
        ComboBox1.Items.Add(("30 minutes"))
        ComboBox1.Items.Add(("1 hour"))
        Combo3.Items.Clear()
        Combo3.Items.Add(("Nothing"))
        Combo3.Items.Add(("5 minutes"))
        Combo3.Items.Add(("10 minutes"))
        Combo3.Items.Add(("30 minutes"))
        Combo3.Items.Add(("1 hour"))
	End Sub
	Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click
        Dim i As Object
        Combo1.Items.Clear()
        Combo2.Items.Clear()
        For i = 0 To 23
            Combo1.Items.Add((i))
            Combo2.Items.Add((i))
        Next i
        ' The items were added as numbers, so IndexOf(0) finds hour 0 at the top of each list.
        Combo1.SelectedIndex = Combo1.Items.IndexOf(0)
        Combo2.SelectedIndex = Combo2.Items.IndexOf(0)
	End Sub
	Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
        Dim i As Object
        Dim h As Date
        Combo4.Items.Clear()
        Combo5.Items.Clear()
        Combo6.Items.Clear()
        For i = 0 To 40
            Combo4.Items.Add((i + 2000))
        Next i
        For i = 1 To 12
            Combo5.Items.Add((i))
        Next i
        For i = 1 To 31
            Combo6.Items.Add((i))
        Next i
        ' The indexes come from the date itself, not from its text, which depends on the system's
        ' short date format.
        h = Today
        Text8.Text = h
        ' The year list starts at 2000, so the year less 2000 is the index (2031 gives 31).
        ' Only years 2000 to 2040 fit.
        Combo4.SelectedIndex = Year(h) - 2000
        ' Month and day lists start at 1, so subtract 1 to get the index (month 3 gives index 2).
        Combo5.SelectedIndex = Month(h) - 1
        Combo6.SelectedIndex = VB.Day(h) - 1
	End Sub
	Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command16.Click
        Text1.Text = "c"
        Command1_Click(Command1, New System.EventArgs())
	End Sub
	Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim n As Object
        ' Sends "t8" commands for tubes 1 to 3 with Val of Text7(0) to Text7(2), one Command10
        ' call each; blank text becomes 0.
        For n = 0 To 2
            Text6.Text = 8
            Text2.Text = n + 1
            Text3.Text = Val(Text7(n).Text)
            Command10_Click(Command10, New System.EventArgs())
        Next n
	End Sub
	Private Sub Command18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim n As Object
        ' Tubes 7 to 9 get the values of Text7(6) to Text7(8), otherwise as in Command17.
        For n = 0 To 2
            Text6.Text = 8
            Text2.Text = n + 1 + 6
            Text3.Text = Val(Text7(n + 6).Text)
            Command10_Click(Command10, New System.EventArgs())
        Next n
	End Sub
	Private Sub Command19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command19.Click
        Dim i As Object, t As String
        List2.Items.Clear()
        ' Queues "t71", "t72" and "t73", each followed by Val of Text9(1) to Text9(3); Text9(0) is
        ' not read here.
        For i = 1 To 3
            t = "t7"
            t = t & i
            t = t & Val(Text9(i).Text)
            List2.Items.Add((t))
        Next i
        TextBox1.Text = 0
        Button4_Click(Button4, New System.EventArgs())
	End Sub
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' The port is opened only when closed, then Timer1 starts polling input and Command1 may
        ' send.
        If Not Comm1.PortOpen Then Comm1.PortOpen = True
        Timer1.Enabled = True
        List1.Items.Clear()
        Command1.Enabled = True
	End Sub
	Private Sub Command20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command20.Click
        ' Steps Text9(2) down, wrapping 0 to 9; the text is compared as a number, so 0 - 1 = -1
        ' becomes 9.
        Text9(2).Text = Val(Text9(2).Text) - 1
        If Text9(2).Text < 0 Then
            Text9(2).Text = 9
        End If
        Command19_Click(Command19, New System.EventArgs())
	End Sub
	Private Sub Command21_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command21.Click
        ' Steps up and wraps 9 to 0, so the value stays in 0 to 9.
        Text9(2).Text = Val(Text9(2).Text) + 1
        If Text9(2).Text > 9 Then
            Text9(2).Text = 0
        End If
        Command19_Click(Command19, New System.EventArgs())
	End Sub
	Private Sub Command22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command22.Click
        List1.Items.Clear()
	End Sub
	Private Sub Command27_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command27.Click
        ' Each Command27 button covers two tubes: Index 1 sends "t9" commands for tubes 3 and 4
        ' from Text12(2) and Text12(3).
        Dim Index As Short = Command27.GetIndex(eventSender)
        Dim n As Object
        For n = 0 To 1
            Text6.Text = 9
            Text2.Text = n + 1 + Index * 2
            Text3.Text = Val(Text12(n + Index * 2).Text)
            Command10_Click(Command10, New System.EventArgs())
        Next n
	End Sub
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Polling stops together with the port, and Command1 is disabled in either case.
        If Comm1.PortOpen Then
            Comm1.PortOpen = False
            Timer1.Enabled = False
        End If
        Command1.Enabled = False
	End Sub
	Private Sub Command31_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command31.Click
        ' Sends "t", "3", Text2 and Text3 as four writes, forming "t3" + tube + digit on the line;
        ' with the port closed each write shows "Port closed".
        Text1.Text = "t"
        Command1_Click(Command1, New System.EventArgs())
        Text1.Text = 3
        Command1_Click(Command1, New System.EventArgs())
        Text1.Text = Text2.Text
        Command1_Click(Command1, New System.EventArgs())
        Text1.Text = Text3.Text
        Command1_Click(Command1, New System.EventArgs())
	End Sub
	Private Sub Command32_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command32.Click
        ' An empty name or a name Dir does not find is reported as a file error without touching
        ' file 1.
        If Text14.Text <> "" AndAlso Dir(File1.Path & "\" & Text14.Text) <> "" Then
            ' A file that still plays is stopped first, so file #1 is free.
            Command44_Click(Command44, New System.EventArgs())
            FileOpen(1, File1.Path & "\" & Text14.Text, OpenMode.Input)
            ' An empty file is closed at once; otherwise Check3 marks playback, Command33 sends
            ' the first line now and Timer3 the rest.
            If EOF(1) Then
                FileClose(1)
                Text15.Text = "File Error"
            Else
                Check3.CheckState = System.Windows.Forms.CheckState.Checked
                Command33_Click(Command33, New System.EventArgs())
            End If
        Else
            Text15.Text = "File Error"
        End If
        ' The name is cleared on every path, so each play needs a new entry.
        Text14.Text = ""
	End Sub
	Private Sub Command38_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command38.Click
        ' Text15 goes out one character at a time, from position Text17 + 1 to Text16.
        If Comm1.PortOpen Then
            ' With Text17 = 0 and Text16 = 4 the loop writes characters 1 to 4 as separate outputs
            ' and leaves Text17 at 4, so a second call sends nothing until Text17 is reset.
            Do While Val(Text17.Text) < Val(Text16.Text)
                Text17.Text = Val(Text17.Text) + 1
                Comm1.Output = Mid(Text15.Text, Val(Text17.Text), 1)
            Loop
        Else
            MsgBox("Port closed")
        End If
        CheckBox2.CheckState = System.Windows.Forms.CheckState.Unchecked
	End Sub
	Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        If Comm1.PortOpen Then
            ' Only starts the timer; the writes happen in Timer5_Tick.
            Timer5.Enabled = True
        Else
            MsgBox("Port closed")
        End If
	End Sub
	Private Sub Timer5_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer5.Tick
        ' One item of List2 a tick, from index TextBox1 on.
        If Comm1.PortOpen And Val(TextBox1.Text) < List2.Items.Count Then
            Comm1.Output = List2.Items(Val(TextBox1.Text))
            TextBox1.Text = Val(TextBox1.Text) + 1
        Else
            Timer5.Enabled = False
        End If
	End Sub
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim s As String = Comm1.Input
        ' Empty reads add no row.
        If s <> "" Then List1.Items.Add(s)
	End Sub
	Private Sub Command33_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command33.Click
        Dim i As Object, t As String
        ' An unchecked Check3 means no file is playing, so Timer3 ticks do nothing between plays.
        If Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then Exit Sub
        ' The line's digits go to tubes 1, 2, 3 ...; a .csv line's commas are dropped.
        t = Replace(LineInput(1), ",", "")
        ' At end of file the file is closed and Check3 cleared at once, so this last line is still
        ' sent but the next tick exits.
        If EOF(1) Then Command44_Click(Command44, New System.EventArgs())
        ' Clearing drops any entries of the previous line not yet sent.
        List2.Items.Clear()
        For i = 1 To Len(t)
            List2.Items.Add("t3" & i & Mid(t, i, 1))
        Next i
        TextBox1.Text = 0
        Button4_Click(Button4, New System.EventArgs())
	End Sub
	Private Sub Timer3_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer3.Tick
        ' Each tick plays the next line of the open file.
        Command33_Click(Command33, New System.EventArgs())
	End Sub
	Private Sub Command44_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command44.Click
        FileClose(1)
        Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
	End Sub
	Private Sub FrmNixie8Tube_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The combos are filled before the form shows, and Command15 also selects today's date.
        Command13_Click(Command13, New System.EventArgs())
        Command14_Click(Command14, New System.EventArgs())
        Command15_Click(Command15, New System.EventArgs())
        File1.Path = My.Application.Info.DirectoryPath
	End Sub
	Private Sub Command34_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command34.Click, Command35.Click, Command36.Click, Command37.Click, Command38.Click, Command39.Click, Command40.Click, Command41.Click, Command42.Click, Command43.Click
        ' Shared by ten digit buttons: the caption becomes the digit and Command31 sends it to the
        ' tube in Text2.
        Text3.Text = eventSender.Text
        Command31_Click(Command31, New System.EventArgs())
	End Sub
	Private Sub Button6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click, Button13.Click
        ' Tube buttons only pick the tube; nothing is sent until a digit button is clicked.
        Text2.Text = eventSender.Text
	End Sub
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Dim i As Object
        Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Command11_Click(Command11, New System.EventArgs())
        List2.Items.Clear()
        For i = 0 To 5
            ' & binds looser than +, so i + 1 is added first: i = 0 with digit 1 gives "t311".
            List2.Items.Add("t3" & i + 1 & Text5(i).Text)
        Next i
        TextBox1.Text = 0
        Button4_Click(Button4, New System.EventArgs())
	End Sub
	Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        Dim i, n As Object
        ' Every tube shows 0, then every tube 1, and so on up to 9: 80 commands.
        List2.Items.Clear()
        For n = 0 To 9
            For i = 1 To 8
                List2.Items.Add("t3" & i & n)
            Next i
        Next n
        TextBox1.Text = 0
        Button4_Click(Button4, New System.EventArgs())
	End Sub
	Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        ' Sending stops but List2 and TextBox1 are kept, so Button4 continues where it stopped.
        Timer5.Enabled = False
	End Sub
	Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click
        ' The queue and its index are cleared together, so a later Button4 has nothing to send.
        List2.Items.Clear()
        TextBox1.Text = 0
	End Sub
	Private Sub Command45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command45.Click
        Me.Close()
	End Sub
	Private Sub Label5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label5.Click
        ' Label5 toggles the port, closing it with Command3 or opening it with Command2.
        If Comm1.PortOpen Then
            Command3_Click(Command3, New System.EventArgs())
        Else
            Command2_Click(Command2, New System.EventArgs())
        End If
	End Sub
#End Region
End Class
