' Stands in for the SkySoftware shell controls: the tray icon (ShellNotifyIcon), handed on to
' WinForms' NotifyIcon with a blank placeholder icon. Written from the program's calls.

Namespace SkySoftware.ShellObjects

    Public Class ShellNotifyIcon
        Inherits Component
        Implements ISupportInitialize
        Private WithEvents tray As New NotifyIcon With {.Icon = SystemIcons.Application}
        Private balloon, early, up As Boolean, text As String = ""

        Public Property Host As Form
        Public Property BalloonTitle As String = ""
        Public Property BalloonTimeout As Integer
        Public Property Animate As Boolean
        Public Property AnimRepeatCount As Integer
        Public ReadOnly Property ImageList As New TrayImageList

        Public Event Click As EventHandler
        Public Event BalloonUserClick As EventHandler

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Tooltip As String
            Get
                Return tray.Text
            End Get
            Set(ByVal value As String)
                tray.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return tray.Visible
            End Get
            Set(ByVal value As Boolean)
                tray.Visible = value
            End Set
        End Property

        ' A balloon on show takes the new text.
        Public Property BalloonText As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = value
                If up Then ShowBalloon()
            End Set
        End Property

        ' The balloon shows when this is turned on while the icon is visible.
        Public Property BalloonStyle As Boolean
            Get
                Return balloon
            End Get
            Set(ByVal value As Boolean)
                balloon = value
                early = early OrElse value AndAlso Not tray.Visible
                If value AndAlso tray.Visible Then ShowBalloon()
            End Set
        End Property

        Private Sub ShowBalloon()
            tray.ShowBalloonTip(BalloonTimeout, BalloonTitle, text, ToolTipIcon.Info)
            up = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            tray.Visible = True
            ' A balloon switched on before (as the designer does) shows once the host window is up: one
            ' that Mono's timer closes while a start-up message box is open stays drawn and dead.
            If early Then AddHandler Host.Shown, Sub() ShowBalloon()
        End Sub

        Private Sub tray_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tray.Click
            RaiseEvent Click(Me, e)
        End Sub

        Private Sub tray_BalloonTipClicked(ByVal sender As Object, ByVal e As EventArgs) Handles tray.BalloonTipClicked
            RaiseEvent BalloonUserClick(Me, e)
        End Sub

        Private Sub tray_BalloonTipClosed(ByVal sender As Object, ByVal e As EventArgs) Handles tray.BalloonTipClosed
            up = False
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            tray.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class TrayImageList
        Public Property Streamer As TrayImageListStreamer
    End Class

    ' The tray images read from the form's resources: a blank placeholder made from any text.
    <TypeConverter(GetType(StreamerConverter))>
    Public Class TrayImageListStreamer
    End Class

    Friend Class StreamerConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
            Return New TrayImageListStreamer
        End Function
    End Class
End Namespace
