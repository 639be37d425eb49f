' Stand-in for the VB6 compatibility library's FileListBox, which these machines lack: a ListBox
' that lists the names of the files in Path that match Pattern, in name order.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox

        Private folder As String = ""
        Public Property Pattern As String = "*.*"
        ''' <summary>Whether hidden files are listed too.</summary>
        Public Property Hidden As Boolean

        Public Property Path As String
            Get
                Return folder
            End Get
            Set(ByVal value As String)
                folder = value
                Items.Clear()
                Dim names As New List(Of String)
                For Each file In IO.Directory.GetFiles(value, Pattern)
                    If Hidden OrElse (IO.File.GetAttributes(file) And IO.FileAttributes.Hidden) = 0 Then
                        names.Add(IO.Path.GetFileName(file))
                    End If
                Next
                names.Sort(StringComparer.Ordinal)
                Items.AddRange(names.ToArray)
            End Set
        End Property
    End Class

End Namespace
