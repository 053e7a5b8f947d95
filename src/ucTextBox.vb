''' <summary>
''' User control that pairs a caption label, a text box and an optional button, and exposes their
''' text, visibility and color through wrapper properties. It holds two untyped tag objects for the
''' caller. A button click raises ButtonClick carrying the first tag, and text box validation raises
''' TextValidated carrying the text box and the second tag. Every xSetData overload forwards to the
''' five-argument version, which sets the caption, text, first tag and button state in one call.
''' </summary>
Public Class ucTextBox

    Public Sub New()
        InitializeComponent()
        ' The control must declare support for transparent backgrounds before BackColor can be set
        ' to Color.Transparent; without this style, WinForms rejects that assignment with an
        ' exception.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent
        lblPopisek.BackColor = Color.Transparent
    End Sub

    Public Property xCaption() As String
        Get
            Return lblPopisek.Text
        End Get
        Set(ByVal value As String)
            lblPopisek.Text = value
        End Set
    End Property
    Public Property xText() As String
        Get
            Return txtTextBox.Text
        End Get
        Set(ByVal value As String)
            txtTextBox.Text = value
        End Set
    End Property
    Public Property xButtonVisible() As Boolean
        Get
            Return btnButton.Visible
        End Get
        Set(ByVal value As Boolean)
            btnButton.Visible = value
        End Set
    End Property
    Public Property xButtonText() As String
        Get
            Return btnButton.Text
        End Get
        Set(ByVal value As String)
            btnButton.Text = value
        End Set
    End Property
    Public Property xButtonForeColor() As Color
        Get
            Return btnButton.ForeColor
        End Get
        Set(ByVal value As Color)
            btnButton.ForeColor = value
        End Set
    End Property
    Public Property xTag2() As Object
        Get
            Return lkTag2
        End Get
        Set(ByVal value As Object)
            lkTag2 = value
        End Set
    End Property
    Public Property xTag() As Object
        Get
            Return lkTag
        End Get
        Set(ByVal value As Object)
            lkTag = value
        End Set
    End Property

    Public Event ButtonClick(ByVal sender)
    Private lkTag

    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnButton.Click
        ' The stored first tag, not the button, goes out as the event argument, so handlers get
        ' whatever object was set through xTag or xSetData.
        RaiseEvent ButtonClick(lkTag)
    End Sub
    Public Event TextValidated(ByVal obj As TextBox, ByVal sender As Object)
    Private lkTag2
    Private Sub txtTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextBox.Validated
        ' Here sender is the text box itself, so handlers receive the validated TextBox together
        ' with the second tag.
        RaiseEvent TextValidated(sender, lkTag2)
    End Sub

    Public Property xbtnToolTip() As String
        Get
            Return ToolTipForucTextBox.GetToolTip(btnButton)
        End Get
        Set(ByVal value As String)
            ToolTipForucTextBox.SetToolTip(btnButton, value)
        End Set
    End Property
    Public Sub xSetData(ByVal lblText As String, ByVal txtText As String)
        ' Overloads without a color pass the button's current ForeColor, which leaves the color
        ' unchanged. Overloads without a tag pass Nothing, which clears any earlier xTag, and
        ' overloads without a visibility flag hide the button.
        xSetData(lblText, txtText, Nothing, False, btnButton.ForeColor)
    End Sub
    Public Sub xSetData(ByVal lblText As String, ByVal txtText As String, ByVal xTag As Object)
        xSetData(lblText, txtText, xTag, False, btnButton.ForeColor)
    End Sub
    Public Sub xSetData(ByVal lblText As String, ByVal txtText As String, ByVal btnVisible As Boolean, ByVal btnColor As Color)
        xSetData(lblText, txtText, Nothing, btnVisible, btnColor)
    End Sub
    Public Sub xSetData(ByVal lblText As String, ByVal txtText As String, ByVal btnVisible As Boolean)
        xSetData(lblText, txtText, Nothing, btnVisible, btnButton.ForeColor)
    End Sub
    Public Sub xSetData(ByVal lblText As String, ByVal txtText As String, ByVal xTag As Object, ByVal btnVisible As Boolean, ByVal btnColor As Color)
        lblPopisek.Text = lblText
        txtTextBox.Text = txtText
        ' The Me qualifier is needed because the xTag parameter has the same name as the property.
        Me.xTag = xTag
        btnButton.Visible = btnVisible
        btnButton.ForeColor = btnColor
    End Sub

End Class
