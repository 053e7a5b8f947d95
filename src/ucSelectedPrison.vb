''' <summary>
''' Displays a clsPrison's name, type, code and current department/room in a group box, and lets the
''' user pick another prison through frmDlgSelectPrison. Each assignment to SelectedPrison redraws
''' the labels, stores the prison and raises ChangePrison. After a dialog pick,
''' AnotherPrisonSelected lets a handler accept it through its ByRef flag; a cancelled dialog clears
''' the selection.
''' </summary>
Public Class ucSelectedPrison

    Private lkPrison As clsPrison

    Event ChangePrison(ByVal NewSelectedPrison As clsPrison)
    Event AnotherPrisonSelected(ByVal NewSelectedPrison As clsPrison, ByRef LoadinglLocalData As Boolean)

    Private Sub ShowPrisonInfo(ByVal pr As clsPrison)

        If Not pr Is Nothing Then
            With pr
                lblPrisonName.Text = .PrisonName
                lblPrisonType.Text = .PrisonType.MainPrisonType.MainPrisonTypeName & " - " & .PrisonType.PrisonTypeName

                lblPrisonVISkod.Text = .VISkod

                ' Assumes CurrentRoom and its ParentDepartment are set; either being Nothing
                ' throws here.
                lblPrisonCurrentMoving.Text = .CurrentRoom.ParentDepartment.PrisonDepartmentName & " / " & .CurrentRoom.RoomName
            End With
        Else

            lblPrisonName.Text = "[není nikdo vybrán]"

            lblPrisonType.Text = ""

            lblPrisonVISkod.Text = ""

            lblPrisonCurrentMoving.Text = ""


        End If

        ' Stored after the labels are drawn, so Nothing is kept as well.
        lkPrison = pr

    End Sub

    Public Property ShowButtonForSelectPrison() As Boolean
        Get
            Return btnSelectPrison.Visible
        End Get
        Set(value As Boolean)
            btnSelectPrison.Visible = value
        End Set
    End Property

    Public Property SelectedPrison() As clsPrison
        Get
            Return lkPrison
        End Get
        Set(value As clsPrison)
            ShowPrisonInfo(value)

            ' Raised on every assignment, including Nothing or the same prison again.
            RaiseEvent ChangePrison(lkPrison)

        End Set
    End Property

    Public Property GroupTitle() As String
        Get
            Return gboxPrison.Text
        End Get
        Set(value As String)

            gboxPrison.Text = value

        End Set
    End Property

    Private Sub btnSelectPrison_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPrison.Click

        Using dlgSelectprison As New frmDlgSelectPrison

        With dlgSelectprison
            .Text = "Vyberte vězně pro naplánování nové návštěvy"
            .StartPosition = FormStartPosition.CenterParent
            .Owner = Me.FindForm


            .ShowDialog()

            If .DialogResult = DialogResult.OK Then

                ' Starts False, so with no handler, or one that leaves the flag, the previously
                ' selected prison is kept.
                Dim LocalDataLoading As Boolean = False
                RaiseEvent AnotherPrisonSelected(.SelectedPrison, LocalDataLoading)

                If LocalDataLoading = True Then

                    lkPrison = .SelectedPrison

                End If

            Else

                lkPrison = Nothing

            End If


            ' Going through the property redraws the labels and raises ChangePrison for every
            ' dialog outcome, even when the prison did not change.
            Me.SelectedPrison = lkPrison

        End With
        End Using


    End Sub

    Public Property CanSelectAnotherPrison() As Boolean
        Get
            Return btnSelectPrison.Enabled
        End Get
        Set(value As Boolean)
            btnSelectPrison.Enabled = value
        End Set
    End Property
End Class
