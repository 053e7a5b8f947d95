''' <summary>
''' Wait window with a progress bar and a caption: callers open it with Show(max, text), move the
''' bar through UpdateProgressBar and close it with EndProgressBar.
''' </summary>
Public Class frmWaitPlease

    Private lkFormControler As New clsFormControler(Me)

    Private pr As ToolStripProgressBar = VISitorApp.GetMainForm.tssProgressBar

    Public ReadOnly Property xProgressBar As ProgressBar
        Get
            Return pbarProgressBar
        End Get
    End Property

    Public Property xProgressBarLabelText As String
        Get
            Return lblProgressBarInfo.Text
        End Get
        Set(value As String)
            lblProgressBarInfo.Text = value
        End Set
    End Property


    Public Sub UpdateProgressBar(newValue As Integer)
        ' The value wraps at Maximum instead of going past it: with Maximum 100, 250 shows 50, and
        ' exactly 100 shows 0.
        pbarProgressBar.Value = newValue Mod pbarProgressBar.Maximum
    End Sub


    Public Sub EndProgressBar()
        Me.Close()
    End Sub

    Public Shadows Sub Show(MaxValue As Integer, LabelText As String)
        pbarProgressBar.Value = 0
        pbarProgressBar.Maximum = MaxValue
        lblProgressBarInfo.Text = LabelText
        MyBase.Show()
    End Sub

End Class
