' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is not
' to be had here: the control arrays, FileListBox and DirListBox that the form uses, with only the
' members it calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class ControlArray(Of T As Control)
        Inherits System.ComponentModel.Component
        Private ReadOnly Controls As New Dictionary(Of Short, T)

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return Controls(Index)
            End Get
        End Property

        Public Overridable Sub SetIndex(ByVal o As T, ByVal Index As Short)
            Controls(Index) = o
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            Return Controls.First(Function(p) p.Value Is o).Key
        End Function
    End Class

    Public Class ButtonArray
        Inherits ControlArray(Of Button)
        Public Event Click As EventHandler

        Public Overrides Sub SetIndex(ByVal o As Button, ByVal Index As Short)
            MyBase.SetIndex(o, Index)
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits ControlArray(Of CheckBox)
        Public Event CheckStateChanged As EventHandler

        Public Overrides Sub SetIndex(ByVal o As CheckBox, ByVal Index As Short)
            MyBase.SetIndex(o, Index)
            AddHandler o.CheckStateChanged, Sub(sender, e) RaiseEvent CheckStateChanged(sender, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)
    End Class

    Public Class RadioButtonArray
        Inherits ControlArray(Of RadioButton)
    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)
    End Class

    ''' <summary>Lists the names of the files in Path that fit Pattern.</summary>
    Public Class FileListBox
        Inherits ListBox
        Private Folder As String = "", Mask As String = "*.*"

        Public Property Path As String
            Get
                Return Folder
            End Get
            Set(ByVal value As String)
                Folder = value
                Fill()
            End Set
        End Property

        Public Property Pattern As String
            Get
                Return Mask
            End Get
            Set(ByVal value As String)
                Mask = value
                Fill()
            End Set
        End Property

        Private Sub Fill()
            Items.Clear()
            If IO.Directory.Exists(Folder) Then
                ' Pattern goes to GetFiles as one search pattern, so a semicolon list such as
                ' "*.txt;*.csv", which the library's FileListBox accepts, matches nothing in this
                ' stub.
                For Each f In IO.Directory.GetFiles(Folder, Mask)
                    Items.Add(IO.Path.GetFileName(f))
                Next
            End If
        End Sub
    End Class

    ''' <summary>
    ''' This stub lists nothing, unlike the library's DirListBox, which fills itself with the
    ''' folders of its Path.
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox
    End Class
End Namespace
