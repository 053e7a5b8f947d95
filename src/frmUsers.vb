''' <summary>
''' Lists application users as large icons and edits the selected user's role, validity, Windows
''' user name, auto-login flag and password. LoadUserToListView stores a clsAppUser in each item's
''' Tag. Selecting an item passes that user to LoadUserData, which fills the controls and sets
''' lkUser, the user that the buttons and SaveUserData act on. lkLoading is true while controls are
''' being filled, so the role combo's handler ignores those changes. Role changes, password changes
''' and account cancellation take effect at once after confirmation, while validity, user name and
''' auto-login edits are written only by SaveUserData when btnClose is clicked.
''' </summary>
Public Class frmUsers
    Private lkFormControler As New clsFormControler(Me)
    Private lkUser As clsAppUser
    Private lkLoading As Boolean = False
    ''' <summary>
    ''' These hold the picker value left in place when a stored date could not be assigned. Nothing
    ''' means the stored date was loaded normally.
    ''' </summary>
    Private lkFromKept As Date? = Nothing
    Private lkTillKept As Date? = Nothing
    Private Const cNoIMGkey As String = "noimg"
    ''' <summary>
    ''' Prefix for per-user image keys, joined with UserId, so user 7 gets the key cUserKey &amp;
    ''' "7".
    ''' </summary>
    Private Const cUserKey As String = "usr="

    Private Sub LoadUserToListView()
        Dim lcSql As String = "SELECT app_tblUsers.idUser FROM app_tblUsers INNER JOIN tblValidity ON app_tblUsers.Platnost = tblValidity.idValidity "
        ' When the checkbox is ticked, the WHERE keeps users whose validity has MainValidity true
        ' and either ForEver true or the date from GetSQlDateFormat lying between ValidityFrom and
        ' ValidityTill inclusive. When it is unticked, every user is listed.
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead(lcSql & IIf(Me.checkShowActiveUsersOnly.Checked, "WHERE (((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat() & ") AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat() & "))", "") & ";")
        Me.lviewUsers.Items.Clear()
        Me.lviewUsers.LargeImageList = Me.ImageListUsers
        Me.lviewUsers.View = View.LargeIcon
        ' Clearing before a reload avoids duplicate keys. The placeholder is added first so that
        ' photo-less items can point at it.
        Me.ImageListUsers.Images.Clear()
        Me.ImageListUsers.Images.Add(cNoIMGkey, VISitorApp.GetNoImage.DtbImgImage.GetThumbnailImage(48, 48, AddressOf ThumbnailAbort, IntPtr.Zero))
        ' The loop runs RecordCount times and advances with MoveNext. If RecordCount is not
        ' positive, the body never runs and the list stays empty.
        For j As Integer = 1 To rs.RecordCount
            Dim usr As New clsAppUser(Convert.ToInt32(rs.Fields("idUser").Value))
            Dim item As ListViewItem = Me.lviewUsers.Items.Add(usr.AboutUser)
            With item
                .Tag = usr
                ' Only the person's first photo becomes the thumbnail, stored under that user's
                ' own key.
                If usr.PersonOfuser.AllPersonFotos.Count > 0 Then
                    Me.ImageListUsers.Images.Add(cUserKey & usr.UserId, DirectCast(usr.PersonOfuser.AllPersonFotos.Item(0), clsDtbImage).DtbImgImage.GetThumbnailImage(48, 48, AddressOf ThumbnailAbort, IntPtr.Zero))
                    .ImageKey = cUserKey & usr.UserId
                Else
                    .ImageKey = cNoIMGkey
                End If
            End With
            rs.MoveNext()
        Next
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' GetThumbnailImage requires this delegate. It always returns False.
    ''' </summary>
    Private Function ThumbnailAbort() As Boolean
        Return False
    End Function

    Private Sub frmUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo is filled before any user is loaded, so LoadUserData can show the role in it.
        ' Selecting the first item then raises SelectedIndexChanged, which loads that user.
        VISitorApp.ComboBoxFiller.FillComboWithUsersTypes(Me.cboxUserType, -1)

        Call LoadUserToListView()

        If Me.lviewUsers.Items.Count > 0 Then Me.lviewUsers.Items.Item(0).Selected = True
    End Sub

    Private Sub LoadUserData(usr As clsAppUser)
        lkLoading = True

        UcFotka1.Person = usr.PersonOfuser
        UcPersonName1.Person = usr.PersonOfuser

        ' Clearing the selection and setting Text both raise combo events, which the lkLoading
        ' flag set above makes harmless.
        cboxUserType.SelectedItem = Nothing
        cboxUserType.Text = usr.RoleOfUser.UserRoleName
        Me.lblUserTypeInfo.Text = usr.RoleOfUser.UserRoleDescription

        Me.checkMainValidity.Checked = usr.Validity.MainValidity
        Me.rbtnValidityForever.Checked = usr.Validity.ForEverValidity
        Me.rbtnTimeValidity.Checked = Not Me.rbtnValidityForever.Checked
        Me.dtpValidityTill.Enabled = Not usr.Validity.ForEverValidity
        Me.dtpValidityFrom.Enabled = Not usr.Validity.ForEverValidity
        ' From here on a failing statement is skipped, not raised. A date outside the picker's
        ' allowed range leaves that picker at its previous value, and the rest still runs, so
        ' lkLoading is reset. Such a kept value is remembered and is not saved unless changed.
        On Error Resume Next
        ' Kept values are reset on every load, so dates kept for a previous user cannot suppress
        ' saving for this one.
        lkFromKept = Nothing
        lkTillKept = Nothing
        Me.dtpValidityFrom.Value = usr.Validity.FromDateValidity
        If Err.Number <> 0 Then lkFromKept = Me.dtpValidityFrom.Value
        ' Without this clear, a failure on the From date would also mark the Till date as kept.
        Err.Clear()
        Me.dtpValidityTill.Value = usr.Validity.TillDateValidity
        If Err.Number <> 0 Then lkTillKept = Me.dtpValidityTill.Value

        ' The checkbox is the inverse of AutoLoggin: ticked means auto-login is off. SaveUserData
        ' writes the inverse back.
        Me.checkAutoLogin.Checked = Not usr.AutoLoggin
        Me.txtAppUserWUN.Text = usr.WUN

        Me.btnPasteCurrentWUN.Text = "Vložit " & VISitorApp.WinUserName

        ' lkUser is set only after the controls are filled, and the buttons that need a user are
        ' enabled with it.
        lkUser = usr
        Me.btnRemoveUserPassWord.Enabled = True
        Me.btnPasteCurrentWUN.Enabled = True
        Me.btnKillUser.Enabled = True
        Me.btnChangeUserPassWord.Enabled = True

        lkLoading = False
    End Sub

    ''' <summary>
    ''' Needs lkUser to be set, which btnClose_Click checks. Each value is compared with the user
    ''' and written only when it differs.
    ''' </summary>
    Private Sub SaveUserData()
        With lkUser
            If .Validity.MainValidity <> Me.checkMainValidity.Checked Then .Validity.SetMainValidity(Me.checkMainValidity.Checked)
            ' When the forever flag changes to forever, the picker dates are not written. Otherwise
            ' dates are saved.
            If .Validity.ForEverValidity <> Me.rbtnValidityForever.Checked Then
                .Validity.SetForEverValidity(Me.rbtnValidityForever.Checked)
                If Me.rbtnValidityForever.Checked Then GoTo ExitThisIF
            End If

            ' If the stored Till date could not be shown, say the picker kept 1 Jan and lkTillKept
            ' is 1 Jan, then leaving it unchanged writes nothing. With no kept value the picker
            ' date is always written, even if it is unchanged.
            If Not lkTillKept.HasValue OrElse lkTillKept.Value <> dtpValidityTill.Value Then .Validity.TillDateValidity = dtpValidityTill.Value
            If Not lkFromKept.HasValue OrElse lkFromKept.Value <> Me.dtpValidityFrom.Value Then .Validity.FromDateValidity = Me.dtpValidityFrom.Value
ExitThisIF:

            If Me.txtAppUserWUN.Text <> .WUN Then .WUN = Me.txtAppUserWUN.Text
            .AutoLoggin = Not Me.checkAutoLogin.Checked

        End With
    End Sub

    Private Sub UcPersonName1_WasResized(sender As Windows.Forms.Control) Handles UcPersonName1.WasResized
        ' The form grows or shrinks by the gap between the name control's bottom and the group
        ' box's top. For example, a bottom of 120 with margin 3 against a top of 130 with margin 3
        ' gives 123 - 133, so the form shrinks by 10.
        Me.Height = Me.Height + (Me.UcPersonName1.Top + Me.UcPersonName1.Height + Me.UcPersonName1.Margin.Bottom) - (Me.gboxUserType.Top + Me.gboxUserType.Margin.Top)
    End Sub

    Private Sub lviewUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lviewUsers.SelectedIndexChanged
        ' With nothing selected, Item(0) fails and the error is skipped. usr then stays Nothing
        ' and the jump avoids loading.
        On Error Resume Next
        Dim usr As clsAppUser = Me.lviewUsers.SelectedItems.Item(0).Tag
        If usr Is Nothing Then GoTo NoValue
        LoadUserData(usr)
NoValue:
    End Sub

    Private Sub UcFotka1_FotoChanged() Handles UcFotka1.FotoChanged
        ' The list is rebuilt so the new thumbnail appears, then the same user is reloaded. The
        ' list selection is not restored.
        Call LoadUserToListView()
        Call LoadUserData(lkUser)
    End Sub

    Private Sub checkShowActiveUsersOnly_CheckedChanged(sender As Object, e As EventArgs) Handles checkShowActiveUsersOnly.CheckedChanged
        Call LoadUserToListView()
    End Sub

    Private Sub cboxUserType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxUserType.SelectedIndexChanged
        ' The lkLoading check stops the programmatic changes made in LoadUserData from prompting.
        If lkLoading = False AndAlso lkUser IsNot Nothing Then
            Dim lcNewType As clsUserRole = Me.cboxUserType.SelectedItem
            If lcNewType.UserRoleId <> lkUser.RoleOfUser.UserRoleId Then
                If MsgBox("Opravdu chcete změnit typ oprávnění z " & lkUser.RoleOfUser.UserRoleName & " na " & lcNewType.UserRoleName & " u uživatele " & lkUser.PersonOfuser.tmpFullName & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Potvrzení změny typu uživatele") = MsgBoxResult.No Then Exit Sub
                ' The role change creates a cloned user with the new role and ends the old user's
                ' validity, rather than editing the current user. The list is reloaded before the
                ' clone is shown.
                Dim lcNewUser As clsAppUser = lkUser.CloneUser(lcNewType)
                Call lkUser.Validity.StopValidNow()
                Call LoadUserToListView()
                Call LoadUserData(lcNewUser)

            End If
        End If
    End Sub

    Private Sub btnRemoveUserPassWord_Click(sender As Object, e As EventArgs) Handles btnRemoveUserPassWord.Click
        ' Saving an empty password removes it. The new-password boxes are then enabled so a
        ' replacement can be typed.
        If MsgBox("Opravdu chcete smazat heslo uživatele " & lkUser.PersonOfuser.tmpFullName & "?", MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Potvrzení smazání hesla") = MsgBoxResult.Yes Then
            lkUser.SaveUserPassword("")
            Me.txtNewPassword.Enabled = True
            Me.txtNewPassword2.Enabled = True
            Me.btnRemoveUserPassWord.Enabled = False
        End If

    End Sub

    Private Sub btnChangeUserPassWord_Click(sender As Object, e As EventArgs) Handles btnChangeUserPassWord.Click
        ' The button works in two stages. The first click only enables the boxes, and the second
        ' validates and saves.
        If Me.txtNewPassword.Enabled = False Then
            Me.txtNewPassword.Enabled = True
            Me.txtNewPassword2.Enabled = True
            Me.btnRemoveUserPassWord.Enabled = False
            GoTo ExitThis
        End If
        If Me.txtNewPassword.Text.Length = 0 Then
            Me.UcErrIcon1.ShowErrIcon("Není povoleno heslo nulové délky.", Me.txtNewPassword, 5)
            GoTo ExitThis
        End If

        If Me.txtNewPassword2.Text <> Me.txtNewPassword.Text Then
            Me.UcErrIcon1.ShowErrIcon("Kontrolní heslo nemá stejnou hodnotu.", Me.txtNewPassword2, 5)
            GoTo ExitThis
        End If

        If MsgBox("Opravdu chcete změni uživatelské heslo uživatele " & lkUser.AboutUser & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Potvrzení změny uživateslkého hesla") = MsgBoxResult.Yes Then
            lkUser.SaveUserPassword(Me.txtNewPassword.Text)
            MsgBox("Heslo bylo změněno.", MsgBoxStyle.Information, "Změna hesla")

        End If
        ' The boxes are cleared and disabled whether or not the change was confirmed.
        Me.txtNewPassword.Text = ""
        Me.txtNewPassword2.Text = Me.txtNewPassword.Text
        Me.txtNewPassword.Enabled = False
        Me.txtNewPassword2.Enabled = Me.txtNewPassword.Enabled
        Me.btnRemoveUserPassWord.Enabled = True
ExitThis:
    End Sub

    Private Sub btnPasteCurrentWUN_Click(sender As Object, e As EventArgs) Handles btnPasteCurrentWUN.Click
        Dim lcWinUser As String = VISitorApp.WinUserName

        ' The prompt appears only when the names differ. It changes only the text box, which
        ' SaveUserData writes on close.
        If lkUser.WUN <> lcWinUser Then
            If MsgBox("Chcete změnit uživatelské jméno na hodnotu '" & lcWinUser & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Změna hodnoty WUN") = MsgBoxResult.Yes Then Me.txtAppUserWUN.Text = lcWinUser
        End If
    End Sub

    Private Sub btnKillUser_Click(sender As Object, e As EventArgs) Handles btnKillUser.Click
        If MsgBox("Chcete zrušit účet uživatele " & lkUser.AboutUser & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Potvrzení zrušení uživatelského účtu") = MsgBoxResult.Yes Then
            lkUser.Validity.StopValidNow()
            Call LoadUserToListView()

            ' This reloads the list again and loads the first user. With no users left, the
            ' new-user dialog is offered, and the form closes if the list is still empty.
            If LoadListOfUsersAndLoadFirst() = 0 Then
                MsgBox("Žádný uživatel k zobrazení!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Varování")
                Call ShowDialogForAddingNewUser()
                If Me.lviewUsers.Items.Count = 0 Then Me.Close()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the item count after the reload. The first user is loaded into the controls but not
    ''' selected in the list.
    ''' </summary>
    Private Function LoadListOfUsersAndLoadFirst() As Integer
        LoadUserToListView()
        If Me.lviewUsers.Items.Count > 0 Then Call LoadUserData(Me.lviewUsers.Items.Item(0).Tag)
        Return Me.lviewUsers.Items.Count
    End Function

    Private Sub ShowDialogForAddingNewUser()
        With New frmCreateNewUser
            .ShowDialog(Me)
            ' The list is refreshed only when the dialog ends with OK. The dialog is disposed
            ' explicitly because ShowDialog leaves it undisposed.
            If .DialogResult = Windows.Forms.DialogResult.OK Then Call LoadListOfUsersAndLoadFirst()
            .Dispose()
        End With
    End Sub

    Private Sub btnNewUser_Click(sender As Object, e As EventArgs) Handles btnNewUser.Click
        ShowDialogForAddingNewUser()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' This is the only caller of SaveUserData, so closing the form any other way does not save
        ' the edits here.
        If lkUser IsNot Nothing Then Call SaveUserData()
        Me.Close()
    End Sub
End Class
