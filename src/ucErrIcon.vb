''' <summary>
''' A small control that blinks an error image beside a target control for a given number of
''' seconds. It can also show the message in a balloon tooltip and copy it into a form label named
''' lblInfo. Every ShowErrIcon overload ends in the one that takes seconds, message and parent; the
''' typed overloads ignore their type argument and use cTimeToShowErrIcon. Two timers split the
''' work: one toggles the image, and the other stops both timers and hides the control when the
''' period is over.
''' </summary>
Public Class ucErrIcon
    Dim lkToolTip As New ToolTip
    Private WithEvents lkTimer As New Timer
    Private WithEvents lkBlikTimer As New Timer
    Private lkErrMsg As String

    Public ReadOnly Property LastErrorMessage As String
        Get
            Return lkErrMsg
        End Get
    End Property

    Public Sub HideErrIcon()
        Me.Visible = False
    End Sub

    Public Sub ShowErrIcon(msg As String, prnt As Control, Optional forSecond As Integer = cTimeToShowErrIcon)
        ShowErrIcon(forSecond, msg, prnt)
    End Sub

    Public Enum eErrorEnum
        eeeCriticalError
    End Enum
    Public Enum IconTypes
        Informace_
    End Enum

    ''' <summary>
    ''' The icon type does not change the picture; the icon shows for cTimeToShowErrIcon seconds.
    ''' </summary>
    Public Sub ShowErrIcon(icon As eErrorEnum, msg As String, prnt As Control)
        ShowErrIcon(cTimeToShowErrIcon, msg, prnt)
    End Sub
    Public Sub ShowErrIcon(icon As IconTypes, msg As String, prnt As Control)
        ShowErrIcon(cTimeToShowErrIcon, msg, prnt)
    End Sub
    Public Sub ShowErrIcon(icon As Severity, msg As String, prnt As Control)
        ShowErrIcon(cTimeToShowErrIcon, msg, prnt)
    End Sub

    Public Sub ShowErrIcon(forSecond As Integer, msg As String, prnt As Control)
        Dim lbl As Label
        lkErrMsg = msg
        ' The icon sits right of prnt, offset by a fifth of its own width, and is centred
        ' vertically. The point is converted from prnt.Parent's coordinates through the screen
        ' into the form's client coordinates. Example: prnt at (100,20), 80x20, with a 20x20 icon
        ' gives (184,20).
        Me.Location = prnt.FindForm.PointToClient(prnt.Parent.PointToScreen(New Point(prnt.Location.X + prnt.Width + Me.Width \ 5, prnt.Location.Y + (prnt.Height - Me.Height) \ 2)))
        ' An empty message shows no balloon, but the icon still blinks and lblInfo is cleared.
        If msg.Length > 0 Then
            With lkToolTip
                .IsBalloon = True
                .ForeColor = Color.Blue
                .UseFading = True
                .OwnerDraw = False
                ' The balloon is anchored halfway across prnt and one and a half heights above it.
                ' It stays for half the icon's time, so 3 seconds gives 1500 ms.
                .Show(msg, prnt, 0.5 * prnt.Width, -1.5 * prnt.Height, 0.5 * forSecond * 1000)
            End With
        End If
        ' The first tick comes after 250 ms. After that, the image stays visible for 500 ms and
        ' hidden for 250 ms, as set in the tick handler.
        With lkBlikTimer
            .Interval = 250
            .Start()
        End With
        With lkTimer
            ' forSecond must be positive, because a Timer rejects an interval of zero or less.
            .Interval = forSecond * 1000
            .Start()
        End With
        Me.Visible = True
        imgErr.Visible = True
        ' Errors from here on are ignored, so a missing form, a missing lblInfo, or a lblInfo that
        ' is not a Label just skips the label update.
        On Error Resume Next
        lbl = Me.FindForm.Controls("lblInfo")
        If Not lbl Is Nothing Then
            lbl.Text = msg
        End If
    End Sub


    Private Sub lkBlikTimer_Tick(sender As System.Object, e As System.EventArgs) Handles lkBlikTimer.Tick
        If imgErr.Visible Then
            imgErr.Visible = False
            lkBlikTimer.Interval = 250
        Else
            imgErr.Visible = True
            lkBlikTimer.Interval = 500
        End If
    End Sub

    ''' <summary>
    ''' Runs once per display, ending the blinking and hiding the control until the next ShowErrIcon
    ''' call.
    ''' </summary>
    Private Sub lkTimer_Tick(sender As System.Object, e As System.EventArgs) Handles lkTimer.Tick
        lkTimer.Stop()
        lkBlikTimer.Stop()
        Me.Visible = False
        imgErr.Visible = False
    End Sub

    ''' <summary>
    ''' The timers and the tooltip are created in field initializers, so they are released here with
    ''' the control.
    ''' </summary>
    Private Sub ucErrIcon_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        lkTimer.Dispose()
        lkBlikTimer.Dispose()
        lkToolTip.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent
        imgErr.BackColor = Color.Transparent
        ' The control stays hidden until ShowErrIcon positions it.
        Visible = False
    End Sub
End Class

Public Enum Severity
    [Error]
End Enum
