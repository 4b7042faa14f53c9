Imports System.Math
Imports System.String
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class FrmNixie8Tube
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Every control field below stays Nothing until InitializeComponent runs, so nothing in this
    ''' constructor may touch a control before that call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' Visual Basic requires the base constructor call to be the first statement of New.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when the finalizer calls in, and other managed objects must not be
        ' touched then, because they may already have been finalized.
        If Disposing Then
            ' The container may never have been created, so it is checked for Nothing before use.
            If Not components Is Nothing Then
                ' Disposing the container also disposes Timer1, Timer5 and Timer3, because
                ' InitializeComponent creates each timer with this container as its owner, and a
                ' disposed Windows Forms Timer raises no more Tick events.
                components.Dispose()
            End If
        End If
        ' The base class releases the window handle and child controls, so it runs after the
        ' components have been disposed.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This field lacks WithEvents, so no Handles clause can attach to it and its events can only
    ''' be wired with AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' These fields are Public, but the class is Friend, so code outside this assembly still cannot
    ''' reach them.
    ''' </summary>
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' InitializeComponent captions this button "Exit" and places it at the right end of the top
    ''' port row, at x 220 and y 10.
    ''' </summary>
    Public WithEvents Command45 As System.Windows.Forms.Button
    Public WithEvents Command44 As System.Windows.Forms.Button
    Public WithEvents Command43 As System.Windows.Forms.Button
    Public WithEvents Command42 As System.Windows.Forms.Button
    Public WithEvents Command41 As System.Windows.Forms.Button
    ''' <summary>
    ''' InitializeComponent does not place this box, so it keeps its default bounds. A parent must
    ''' add it to its Controls before it can appear.
    ''' </summary>
    Public WithEvents Text19 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly, and a long handler blocks the window while it runs.
    ''' </summary>
    Public WithEvents Timer3 As System.Windows.Forms.Timer
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Command40 As System.Windows.Forms.Button
    Public WithEvents Text18 As System.Windows.Forms.TextBox
    Public WithEvents Command39 As System.Windows.Forms.Button
    Public WithEvents Text17 As System.Windows.Forms.TextBox
    Public WithEvents Command38 As System.Windows.Forms.Button
    Public WithEvents Text16 As System.Windows.Forms.TextBox
    Public WithEvents Text15 As System.Windows.Forms.TextBox
    Public WithEvents Command37 As System.Windows.Forms.Button
    Public WithEvents Command36 As System.Windows.Forms.Button
    Public WithEvents Command35 As System.Windows.Forms.Button
    Public WithEvents Command34 As System.Windows.Forms.Button
    ''' <summary>
    ''' Command33 ("Next") sits between Command32 ("Play") at x 610 and Command44 ("Stop") at x 740
    ''' on the row at y 255.
    ''' </summary>
    Friend WithEvents Command33 As System.Windows.Forms.Button
    Friend WithEvents Command32 As System.Windows.Forms.Button
    ''' <summary>
    ''' Placed at x 610 and y 285, directly under the Play, Next and Stop buttons.
    ''' </summary>
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Placed at x 675 and y 225, beside Check5 ("*.txt"). It spans 145 pixels, which ends at 820,
    ''' the same right edge as File1 above it.
    ''' </summary>
    Friend WithEvents Text14 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The file and folder lists come from the VB6 compatibility library, so the project must keep
    ''' referencing Microsoft.VisualBasic.Compatibility.
    ''' </summary>
    Friend WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents Dir1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents Command31 As System.Windows.Forms.Button
    Friend WithEvents Text13 As System.Windows.Forms.TextBox
    Friend WithEvents Command22 As System.Windows.Forms.Button
    Friend WithEvents Command20 As System.Windows.Forms.Button
    Friend WithEvents Command21 As System.Windows.Forms.Button
    Friend WithEvents _Text9_2 As System.Windows.Forms.TextBox
    Friend WithEvents _Check2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _Check2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _Check2_0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The settings checkboxes, the Text9 boxes and Command19 to Command21 are added to this group
    ''' box instead of the form, so their coordinates are relative to it. For example, the Check2
    ''' box at index 2 has x = 10 + 60 * 2 = 130 inside Frame3, whose own left edge is at form x
    ''' 300.
    ''' </summary>
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents _Text9_3 As System.Windows.Forms.TextBox
    Friend WithEvents Command19 As System.Windows.Forms.Button
    Friend WithEvents _Text9_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Command16 As System.Windows.Forms.Button
    Friend WithEvents Command15 As System.Windows.Forms.Button
    Friend WithEvents Command14 As System.Windows.Forms.Button
    Friend WithEvents Command13 As System.Windows.Forms.Button
    Friend WithEvents Command12 As System.Windows.Forms.Button
    ''' <summary>
    ''' Combo1 to Combo6 all get the default height of 23. Combo1 and Combo2 sit side by side at x
    ''' 610 and 675, ahead of the "Hours" button.
    ''' </summary>
    Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents _Option1_8 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_7 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_6 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_5 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_4 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Command11 As System.Windows.Forms.Button
    Friend WithEvents _Text5_5 As System.Windows.Forms.TextBox
    Friend WithEvents _Text5_4 As System.Windows.Forms.TextBox
    Friend WithEvents _Text5_3 As System.Windows.Forms.TextBox
    Friend WithEvents _Text5_2 As System.Windows.Forms.TextBox
    Friend WithEvents _Text5_1 As System.Windows.Forms.TextBox
    Friend WithEvents _Text5_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Command9 As System.Windows.Forms.Button
    Friend WithEvents Command8 As System.Windows.Forms.Button
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents Command5 As System.Windows.Forms.Button
    ''' <summary>
    ''' This list takes an explicit height of 150 instead of the default 23, which fills the space
    ''' between Text1 at y 40 and the command row at y 230.
    ''' </summary>
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The queue list starts at x 300, the left edge of the middle column, and takes an explicit
    ''' 150 by 150 size.
    ''' </summary>
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Placed at x 455 and y 10, to the right of List2, above the Send list, Stop, Clear and Test
    ''' tubes buttons.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Captioned "4" as the fourth key of the second key row, whose keys run from "1" to "8" at x =
    ''' 10 + 27 * (key - 1). For key 4 that gives 10 + 27 * 3 = 91.
    ''' </summary>
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Captioned "5" in the second key row at x 118, the same x as Command38 ("4") in the row
    ''' above, because the two rows count from different first digits.
    ''' </summary>
    Friend WithEvents Button10 As System.Windows.Forms.Button

    ' The controls that the form's handlers use, each placed by Place at x, y with width w.
    Private Sub InitializeComponent()
        Dim n As Short
        components = New System.ComponentModel.Container()
        Comm1 = New AxMSCommLib.AxMSComm
        Timer1 = New System.Windows.Forms.Timer(components) With {.Interval = 100}
        Timer5 = New System.Windows.Forms.Timer(components) With {.Interval = 100}
        Timer3 = New System.Windows.Forms.Timer(components) With {.Interval = 1000, .Enabled = True}
        Text = "Nixie 8 tube"
        ClientSize = New System.Drawing.Size(830, 450)
        ' port
        Command2 = Place(New Button, "Open", 10, 10, 60)
        Command3 = Place(New Button, "Close", 75, 10, 60)
        Label5 = Place(New Label, "Port", 140, 14, 40)
        Command16 = Place(New Button, "c", 185, 10, 30)
        Command45 = Place(New Button, "Exit", 220, 10, 60)
        Text1 = Place(New TextBox, "", 10, 40, 140)
        Command1 = Place(New Button, "Send", 155, 40, 60)
        Command22 = Place(New Button, "Clear", 220, 40, 60)
        List1 = Place(New ListBox, "", 10, 70, 270, 150)
        ' command
        Text6 = Place(New TextBox, "", 10, 230, 40)
        Text2 = Place(New TextBox, "", 55, 230, 40)
        Text3 = Place(New TextBox, "", 100, 230, 40)
        Command10 = Place(New Button, "Send t", 145, 230, 65)
        Command31 = Place(New Button, "Send t3", 215, 230, 65)
        ' Command38 is both the 4 key and the sender of Text15 (Send text), which goes on from Text17.
        Command34 = Place(New Button, "0", 10, 260, 25)
        Command35 = Place(New Button, "1", 37, 260, 25)
        Command36 = Place(New Button, "2", 64, 260, 25)
        Command37 = Place(New Button, "3", 91, 260, 25)
        Command38 = Place(New Button, "4", 118, 260, 25)
        Command39 = Place(New Button, "5", 145, 260, 25)
        Command40 = Place(New Button, "6", 172, 260, 25)
        Command41 = Place(New Button, "7", 199, 260, 25)
        Command42 = Place(New Button, "8", 226, 260, 25)
        Command43 = Place(New Button, "9", 253, 260, 25)
        Button6 = Place(New Button, "1", 10, 290, 25)
        Button7 = Place(New Button, "2", 37, 290, 25)
        Button8 = Place(New Button, "3", 64, 290, 25)
        Button9 = Place(New Button, "4", 91, 290, 25)
        Button10 = Place(New Button, "5", 118, 290, 25)
        Button11 = Place(New Button, "6", 145, 290, 25)
        Button12 = Place(New Button, "7", 172, 290, 25)
        Button13 = Place(New Button, "8", 199, 290, 25)
        Text15 = Place(New TextBox, "", 10, 320, 100)
        Text16 = Place(New TextBox, "", 115, 320, 35)
        Text17 = Place(New TextBox, "", 155, 320, 35)
        CheckBox2 = Place(New CheckBox, "Busy", 10, 350, 80)
        ' queue
        List2 = Place(New ListBox, "", 300, 10, 150, 150)
        TextBox1 = Place(New TextBox, "", 455, 10, 60)
        Button4 = Place(New Button, "Send list", 455, 40, 90)
        Button3 = Place(New Button, "Stop", 455, 70, 90)
        Button5 = Place(New Button, "Clear", 455, 100, 90)
        Button2 = Place(New Button, "Test tubes", 455, 130, 90)
        ' time and date
        Text4 = Place(New TextBox, "", 300, 170, 70)
        Check1 = Place(New CheckBox, "Digits", 375, 170, 65)
        Command11 = Place(New Button, "Time", 445, 170, 50)
        Button1 = Place(New Button, "Time to tubes", 500, 170, 90)
        Text5 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
        For n = 0 To 5
            Text5.SetIndex(Place(New TextBox, "", 300 + 30 * n, 200, 25), n)
        Next n
        Combo4 = Place(New ComboBox, "", 300, 230, 65)
        Combo5 = Place(New ComboBox, "", 370, 230, 45)
        Combo6 = Place(New ComboBox, "", 420, 230, 45)
        Command15 = Place(New Button, "Today", 470, 230, 60)
        Text8 = Place(New TextBox, "", 300, 260, 90)
        Command12 = Place(New Button, "Date to tubes", 395, 260, 100)
        Text13 = Place(New TextBox, "", 500, 260, 90)
        ' settings
        Frame3 = Place(New GroupBox, "Settings", 300, 290, 290, 80)
        Check2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
        Text9 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
        For n = 0 To 2
            Check2.SetIndex(Place(New CheckBox, "Bit " & n, 10 + 60 * n, 18, 55, 23, Frame3), n)
            Text9.SetIndex(Place(New TextBox, "", 10 + 50 * n, 48, 45, 23, Frame3), n + 1)
        Next n
        Command20 = Place(New Button, "-", 160, 46, 30, 23, Frame3)
        Command21 = Place(New Button, "+", 195, 46, 30, 23, Frame3)
        Command19 = Place(New Button, "Send", 230, 46, 50, 23, Frame3)
        Text12 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
        For n = 0 To 3
            Text12.SetIndex(Place(New TextBox, "", 300 + 50 * n, 380, 45), n)
        Next n
        Command27 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
        For n = 0 To 1
            Command27.SetIndex(Place(New Button, "Send " & 2 * n + 1 & "-" & 2 * n + 2, 300 + 100 * n, 410, 95), n)
        Next n
        ' lists
        Combo1 = Place(New ComboBox, "", 610, 10, 60)
        Combo2 = Place(New ComboBox, "", 675, 10, 60)
        Command14 = Place(New Button, "Hours", 740, 10, 80)
        Combo3 = Place(New ComboBox, "", 610, 40, 100)
        ComboBox1 = Place(New ComboBox, "", 715, 40, 105)
        Command13 = Place(New Button, "Intervals", 610, 70, 80)
        ' file
        File1 = Place(New Microsoft.VisualBasic.Compatibility.VB6.FileListBox, "", 610, 100, 210, 120)
        File1.Pattern = "*.csv"
        Check5 = Place(New CheckBox, "*.txt", 610, 225, 60)
        Text14 = Place(New TextBox, "", 675, 225, 145)
        Command32 = Place(New Button, "Play", 610, 255, 60)
        Command33 = Place(New Button, "Next", 675, 255, 60)
        Command44 = Place(New Button, "Stop", 740, 255, 60)
        Check3 = Place(New CheckBox, "Playing", 610, 285, 80)
    End Sub

    ''' <summary>
    ''' Sets a control's caption and bounds, attaches it to a parent and returns it, so each
    ''' InitializeComponent line can create, place and store a control in one expression. Place
    ''' returns Control, so storing the result in a Button or TextBox field relies on an implicit
    ''' narrowing conversion, which compiles only while Option Strict is Off.
    ''' </summary>
    Private Function Place(ByVal c As Control, ByVal caption As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, Optional ByVal h As Integer = 23, Optional ByVal parent As Control = Nothing) As Control
        ' For a button, checkbox or group box this sets the visible caption. For a text box it
        ' sets the initial contents, which is why text boxes are passed an empty string.
        c.Text = caption
        ' Bounds are measured in the parent's client coordinates. The height defaults to 23 unless
        ' a list or group box passes its own value, such as 150 for List1 or 80 for Frame3.
        c.SetBounds(x, y, w, h)
        ' With no parent given, the control goes onto the form itself, so only callers that pass
        ' Frame3 nest their controls.
        If parent Is Nothing Then parent = Me
        ' Once added, the control belongs to the parent's Controls collection, so it is disposed
        ' together with the form rather than through components.
        parent.Controls.Add(c)
        ' The same instance that was passed in is returned, which lets the caller hand it straight
        ' to a field or to a SetIndex call.
        Return c
    End Function

#End Region


End Class
