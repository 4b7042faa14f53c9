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
    Public WithEvents Command45 As System.Windows.Forms.Button
    Public WithEvents Command44 As System.Windows.Forms.Button
    Public WithEvents Command43 As System.Windows.Forms.Button
    Public WithEvents Command42 As System.Windows.Forms.Button
    Public WithEvents Command41 As System.Windows.Forms.Button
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
    Friend WithEvents Command33 As System.Windows.Forms.Button
    Friend WithEvents Command32 As System.Windows.Forms.Button
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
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
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button

#End Region


End Class
