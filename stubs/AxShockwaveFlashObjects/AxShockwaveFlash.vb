' Stand-in for the Flash player control (AxShockwaveFlashObjects), a renderer these machines lack.
' It shows which movie is loaded; a click on it sends the menu's start, FSCommand with args "1".
Namespace Global.AxShockwaveFlashObjects

    Public Class _IShockwaveFlashEvents_FSCommandEvent
        Public command As String
        Public args As String

        Public Sub New(ByVal command As String, ByVal args As String)
            Me.command = command
            Me.args = args
        End Sub
    End Class

    Public Delegate Sub _IShockwaveFlashEvents_FSCommandEventHandler(ByVal sender As Object, ByVal e As _IShockwaveFlashEvents_FSCommandEvent)

    Public Class AxShockwaveFlash
        Inherits Label
        Implements System.ComponentModel.ISupportInitialize

        Public Event FSCommand As _IShockwaveFlashEvents_FSCommandEventHandler
        Public Property OcxState As AxHost.State

        Public Sub New()
            BackColor = Color.Transparent
            ForeColor = Color.White
            TextAlign = ContentAlignment.MiddleCenter
            Cursor = Cursors.Hand
        End Sub

        ''' <summary>
        ''' The layer is ignored and nothing is played, whereas the real control loads and plays the
        ''' movie in that layer.
        ''' </summary>
        Public Sub LoadMovie(ByVal layer As Integer, ByVal url As String)
            Text = "Flash: " & IO.Path.GetFileName(url.Replace("\", "/"))
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent FSCommand(Me, New _IShockwaveFlashEvents_FSCommandEvent("start", "1"))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
