' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not to be
' had here: the drive, folder and file lists of the form's "Arquivo" frame.
Imports System.IO
Imports System.Windows.Forms

' The machine's drives (on Linux the root "/"); Drive is the chosen one, none at first.
Public Class DriveListBox
    Inherits ComboBox

    Public Sub New()
        DropDownStyle = ComboBoxStyle.DropDownList
        Items.AddRange(Directory.GetLogicalDrives())
    End Sub

    Public Property Drive As String
        Get
            Return CStr(SelectedItem)
        End Get
        Set(ByVal value As String)
            SelectedIndex = Items.IndexOf(value)
        End Set
    End Property

End Class

' The subfolders of Path; a double-click on one opens it. Every change of Path raises Change.
Public Class DirListBox
    Inherits ListBox

    Private _Path As String

    Public Event Change As EventHandler

    Public Sub New()
        Sorted = True
        Path = Directory.GetCurrentDirectory()
    End Sub

    Public Property Path As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = Listas.Preencher(Me, value, AddressOf Directory.GetDirectories)
            RaiseEvent Change(Me, EventArgs.Empty)
        End Set
    End Property

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        If SelectedIndex >= 0 Then Path = IO.Path.Combine(_Path, CStr(SelectedItem))
    End Sub

End Class

' The files of Path; FileName is the chosen one, "" when none.
Public Class FileListBox
    Inherits ListBox

    Private _Path As String

    Public Sub New()
        Sorted = True
        Path = Directory.GetCurrentDirectory()
    End Sub

    Public Property Path As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = Listas.Preencher(Me, value, AddressOf Directory.GetFiles)
        End Set
    End Property

    Public ReadOnly Property FileName As String
        Get
            If SelectedIndex < 0 Then Return ""
            Return CStr(SelectedItem)
        End Get
    End Property

End Class

Friend Module Listas

    ' Fills Lista with the names of what Busca finds in Pasta; gives Pasta's full path.
    Friend Function Preencher(ByVal Lista As ListBox, ByVal Pasta As String, ByVal Busca As Func(Of String, String())) As String
        Dim Completo = Path.GetFullPath(Pasta)
        Lista.Items.Clear()
        For Each Entrada As String In Busca(Completo)
            Lista.Items.Add(Path.GetFileName(Entrada))
        Next
        Return Completo
    End Function

End Module
