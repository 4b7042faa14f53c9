Partial Class FrmNixie8Tube
#Region "Windows 窗体设计器生成的代码 "
	Inherits System.Windows.Forms.Form
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Comm1 As AxMSCommLib.AxMSComm
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Check2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents Command24 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Command25 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Command27 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Text12 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text5 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text7 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text9 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

#End Region
End Class
