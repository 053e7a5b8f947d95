''' <summary>
''' Displays one application user's data in a modal form: photo, name, birth date, title and, when
''' the user has one, employee details. Both ShowDialog overloads and SetAppUser pass a user to
''' LoadUserData, which fills the child controls and keeps that user in lkUser. The overload without
''' a user argument takes the application's current user. The password button opens a separate
''' dialog for the stored user.
''' </summary>
Public Class frmUserData

#Region "Private"
    Private lkFormControler As New clsFormControler(Me)
    Private lkUser As clsAppUser   'Načtený uživatel
#End Region

#Region "private voids"
    ''' <summary>
    ''' With a null user, nothing is reset, so the controls and lkUser keep whatever an earlier call
    ''' loaded; only the info label changes.
    ''' </summary>
    Private Sub LoadUserData(ByVal usr As clsAppUser)

        If Not (usr Is Nothing) Then
            If Not (usr Is Nothing) Then
                UcFotka1.AppUser = usr
                If Not ((usr.AllUserFotos Is Nothing) OrElse (usr.AllUserFotos.Count < 1)) Then

                Else
                    ' Clear runs only when the photo list is null or empty.
                    UcFotka1.Clear(False)
                End If
                UcFotka1.OperationButtonVisiblity = True
            Else
            End If
            UcPersonName1.Person = usr.PersonOfuser
            UcPersonBirthDate1.Person = usr.PersonOfuser
            UcPersonTitul1.Person = usr.PersonOfuser
            If Not (usr.Employee Is Nothing) Then
                UcEmpCls1.Employee = usr.Employee
                UcEmpCls1.Visible = True
            Else
                UcEmpCls1.Visible = False
            End If
            ' lkUser is set only here, after the controls are filled, and the AppUser property
            ' returns it.
            lkUser = usr
            Me.lblInfo.Text = "Načten uživatel " & Me.lkUser.AboutUser
        Else
            lblInfo.Text = "Nebyl načten žádný uživatel"
        End If
    End Sub

    Public Overloads Sub ShowDialog(ByVal appuser As clsAppUser, ByVal owner As System.Windows.Forms.IWin32Window)
        Call LoadUserData(appuser)
        ' The data is loaded before the modal loop starts, because ShowDialog blocks until the
        ' form closes.
        MyBase.ShowDialog(owner)
    End Sub

    Public Overloads Sub ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window)
        Call LoadUserData(mdlApp.VISitorApp.CurrentAppUser)
        MyBase.ShowDialog(owner)
    End Sub
#End Region

#Region "Public"
    Public ReadOnly Property AppUser() As clsAppUser
        Get
            Return lkUser
        End Get
    End Property

    Public Sub SetAppUser(ByVal appuser As clsAppUser)
        LoadUserData(appuser)
    End Sub
#End Region


#Region "Button voids"
    Private Sub btnChangeUserPassWord_Click(sender As Object, e As EventArgs) Handles btnChangeUserPassWord.Click
        Using dlg As New frmUserPassword
            ' If no user was ever loaded, lkUser is Nothing, and the password dialog receives
            ' Nothing.
            dlg.ShowDialog(lkUser, Me)
        End Using
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class
