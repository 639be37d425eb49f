' Stand-in for the two calls of Windows' user32.dll that the login window makes so that the learner
' can drag it by its background, which Mono lacks: ReleaseCapture, and SendMessage with
' WM_SYSCOMMAND and SC_MOVE + HTCAPTION, which moves the window with the mouse until the left
' button is released. Any other message does nothing.
Public Module user32
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_MOVE_HTCAPTION As Integer = &HF012

    ''' <summary>Releases the mouse from the window of this program that the button press gave it to.</summary>
    Public Function ReleaseCapture() As Boolean
        For Each window As Form In Application.OpenForms
            window.Capture = False
        Next
        Return True
    End Function

    Public Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Dim window As Form = TryCast(Control.FromHandle(hwnd), Form)
        If window Is Nothing OrElse wMsg <> WM_SYSCOMMAND OrElse wParam <> SC_MOVE_HTCAPTION Then Return 0
        Dim offset As Size = CType(window.Location, Size) - CType(Control.MousePosition, Size)
        window.Capture = True
        While Control.MouseButtons = MouseButtons.Left AndAlso Not window.IsDisposed
            window.Location = Control.MousePosition + offset
            Application.DoEvents()
        End While
        If Not window.IsDisposed Then window.Capture = False
        Return 0
    End Function
End Module
