''' <summary>
''' Shows a single photo for a person, prison, employee or application user, and lets the user add,
''' replace or remove it through a context menu opened from an action button. Each owner setter
''' passes a non-null value to its LoadData overload, which records the owner, sets lkPerson and
''' then displays an image, usually the first of the owner's photo list through ShowFirstImageOfSet
''' and the clsDtbImage overload. lkImg holds the displayed database image that the change and
''' remove menu items act on, and lkPerson supplies the name used for captions and as the owner of
''' newly added photos. FotoChanged is raised after a photo is added or replaced.
''' </summary>
Public Class ucFotka
    Private lkPerson As clsPerson
    Private lkPrison As clsPrison
    Private lkEmployee As clsEmployee
    Private lkUser As clsAppUser
    ''' <summary>
    ''' Preferred visibility of btnAction; True from the constructor until OperationButtonVisiblity
    ''' changes it, and each load and reset reapplies it.
    ''' </summary>
    Private lkShowOperationButton As Boolean
    Private lkPersonRole As clsPersonRole
    Private lkImg As clsDtbImage

    Public Event FotoChanged As FotoChangedEventHandler

    Public Sub New()
        lkShowOperationButton = True
        ' Toto volání je vyžadováno Návrhářem.
        InitializeComponent()

    End Sub

    Private Sub LoadData(forPerson As clsPerson)
        lkPerson = forPerson
        lkPersonRole = New clsPersonRole(clsPersonRole.ePersonRoles.eprAnyPerson)
        btnAction.Visible = lkShowOperationButton
        ShowFirstImageOfSet(forPerson.AllPersonFotos)
    End Sub

    Private Sub LoadData(forPrison As clsPrison)
        lkPrison = forPrison
        lkPerson = forPrison.PersonOfPrison
        lkPersonRole = New clsPersonRole(clsPersonRole.ePersonRoles.eprPrison)
        gboxPhoto.Text = forPrison.PrisonName
        ' Shows the prison's main photo instead of the first of a list, and keeps the prison name
        ' as the caption because this path bypasses the clsDtbImage overload.
        If forPrison.PrisonFotos.HasMainFoto Then
            lkImg = forPrison.PrisonFotos.MainPrisonFoto.Foto
            lkImg.LoadToPictureBox(pboxPhoto)
            lbNoPhoto.Visible = False
        Else
            lkImg = Nothing
            pboxPhoto.Visible = False
            lbNoPhoto.Visible = True
        End If
        ' Change and remove act on lkImg, so they follow the prison's photo, not an earlier owner's.
        mnuAddNewPhoto.Enabled = lkImg Is Nothing
        mnuChangePhoto.Enabled = Not lkImg Is Nothing
        mnuRemovePhoto.Enabled = Not lkImg Is Nothing
    End Sub

    Private Sub LoadData(forEmployee As clsEmployee)
        lkEmployee = forEmployee
        lkPerson = forEmployee.Person
        lkPersonRole = New clsPersonRole(clsPersonRole.ePersonRoles.eprEmploee)
        ShowFirstImageOfSet(forEmployee.AllEmployFotos)
    End Sub

    Private Sub LoadData(forUser As clsAppUser)
        lkUser = forUser
        lkPerson = forUser.PersonOfuser
        lkPersonRole = New clsPersonRole(clsPersonRole.ePersonRoles.eprUser)
        ShowFirstImageOfSet(forUser.AllUserFotos)
    End Sub

    ''' <summary>
    ''' Shows the photo at idx, or the placeholder with only adding enabled when the list is Nothing
    ''' or too short; for example, an empty list has Count 0, 0 &gt; 0 is false, and no photo is
    ''' shown.
    ''' </summary>
    Private Sub ShowFirstImageOfSet(arl As ArrayList, Optional idx As Integer = 0)
        If Not arl Is Nothing AndAlso arl.Count > idx Then
            LoadData(CType(arl(idx), clsDtbImage))
            pboxPhoto.Visible = True
            lbNoPhoto.Visible = False
        Else
            pboxPhoto.Visible = False
            lbNoPhoto.Visible = True
            mnuAddNewPhoto.Enabled = True
            mnuChangePhoto.Enabled = False
            mnuRemovePhoto.Enabled = False
            btnAction.Visible = lkShowOperationButton
        End If
    End Sub

    ''' <summary>
    ''' Needs lkPerson set before a photo is shown, because the caption is built from that person's
    ''' name; each owner overload sets it before calling here.
    ''' </summary>
    Private Sub LoadData(img As clsDtbImage)
        Dim lkShowBtnAction As Boolean = True
        lkImg = img
        If Not lkImg Is Nothing AndAlso Not lkImg.DtbImgImage Is Nothing Then
            pboxPhoto.Image = lkImg.DtbImgImage
            pboxPhoto.Visible = True
            mnuAddNewPhoto.Enabled = False
            mnuChangePhoto.Enabled = True
            mnuRemovePhoto.Enabled = True
            gboxPhoto.Text = lkPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)
            lbNoPhoto.Visible = False
            btnAction.Visible = lkShowBtnAction And lkShowOperationButton
        Else
            ' Clear hides the button regardless of the preference, so its visibility is restored
            ' straight afterwards.
            Clear()
            btnAction.Visible = lkShowOperationButton
        End If
    End Sub

    Public Property Person As clsPerson
        Get
            Return lkPerson
        End Get
        Set(value As clsPerson)
            If Not value Is Nothing Then
                LoadData(value)
            End If
        End Set
    End Property

    Public Property Prison As clsPrison
        Get
            Return lkPrison
        End Get
        Set(value As clsPrison)
            If Not value Is Nothing Then
                LoadData(value)
            End If
        End Set
    End Property

    Public Property Employee As clsEmployee
        Get
            Return lkEmployee
        End Get
        Set(value As clsEmployee)
            If Not value Is Nothing Then
                LoadData(value)
            End If
        End Set
    End Property

    Public Property AppUser As clsAppUser
        Get
            Return lkUser
        End Get
        Set(value As clsAppUser)
            If Not value Is Nothing Then
                LoadData(value)
            End If
        End Set
    End Property

    Public ReadOnly Property Img As Image
        Get
            Return pboxPhoto.Image
        End Get
    End Property

    Public Property OperationButtonVisiblity As Boolean
        Get
            Return btnAction.Visible
        End Get
        Set(value As Boolean)
            ' Kept for the loads, which set the button's visibility again from it.
            lkShowOperationButton = value
            btnAction.Visible = value
            If value Then
                ' Leaves a margin below the button equal to the photo's top offset; with the photo
                ' at Top 10 and the button at Top 115 and Height 25, the control becomes 150 high,
                ' while hiding the button gives 10 plus the photo height.
                Me.Height = btnAction.Top + btnAction.Height + pboxPhoto.Top
            Else
                Me.Height = pboxPhoto.Height + pboxPhoto.Top
            End If
        End Set
    End Property

    Private Function ShowOpenFileDlgForLoadingImage(Optional dlgTitle As String = "") As String
        Const lcfilter = "Soubory *.jpg|*.jpg|Soubory *.png|*.png"
        Dim ofDlg As New OpenFileDialog
        With ofDlg
            ' An empty title falls back to a default prompt; the function returns an empty string
            ' when the dialog is cancelled, and callers treat that as "do nothing".
            If dlgTitle.Length = 0 Then
                .Title = "Vyberte soubour"
            Else
                .Title = dlgTitle
            End If
            .Multiselect = False
            .Filter = lcfilter
            If .ShowDialog() = DialogResult.OK Then
                Return .FileName
            Else
                Return ""
            End If
        End With
    End Function

    Private Sub mnuAddNewPhoto_Click(sender As Object, e As EventArgs) Handles mnuAddNewPhoto.Click
        If lkPerson Is Nothing Then
            MsgBox("Nelze idetifikovat majitele fotografie. Prosím restartujte dialog.", MsgBoxStyle.Critical, "Chyba, co někdy stane")
            Exit Sub
        End If
        Dim strFromFile As String = ShowOpenFileDlgForLoadingImage("Vyberte novou fotografii pro " & lkPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
        If strFromFile.Length = 0 Then Exit Sub
        ' The new image is typed as a main photo and bound to lkPerson, which is why a missing
        ' person stops the add above.
        Dim dtbImg As New clsDtbImage(strFromFile, New clsFotoType(clsDtbImage.eFotoTypy.eftMainFoto), lkPerson)
        LoadData(dtbImg)
        ' Raised after the new image is displayed, so handlers reading Img see the new picture.
        RaiseEvent FotoChanged()
    End Sub

    Private Sub mnuChangePhoto_Click(sender As Object, e As EventArgs) Handles mnuChangePhoto.Click
        Dim strFromFile As String = ShowOpenFileDlgForLoadingImage("Vyberte fotografii pro " & lkPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
        If strFromFile.Length = 0 Then Exit Sub
        ' Replaces the picture inside the existing database image object instead of creating a new
        ' one, so the object's owner and type stay the same.
        With lkImg
            .ChangeImage(Image.FromFile(strFromFile))
            .LoadToPictureBox(pboxPhoto)
            RaiseEvent FotoChanged()
        End With
    End Sub

    Private Sub mnuRemovePhoto_Click(sender As Object, e As EventArgs) Handles mnuRemovePhoto.Click
        ' The photo is deleted only after the user confirms with Yes.
        If MsgBox("Opravdu chcete odstranit fotografii?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení odstranění") = MsgBoxResult.Yes Then
            lkImg.DeleteFromDatabase()
            pboxPhoto.Visible = False
            ' Passing Nothing to the image overload takes its empty branch, which resets the
            ' caption and menus so only adding is possible.
            lkImg = Nothing
            LoadData(lkImg)
        End If
    End Sub

    Private Sub btnAction_MouseDown(sender As Object, e As MouseEventArgs) Handles btnAction.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only the left button opens the menu, anchored at the button's top-left corner.
            ContextMenuStripFotografie.Show(btnAction, New Point(0, 0))
        End If

    End Sub

    Private Sub pboxPhoto_VisibleChanged(sender As Object, e As EventArgs) Handles pboxPhoto.VisibleChanged
    End Sub

    ''' <summary>
    ''' By default keeps the owner references, so a later add still knows whose photo it is; pass
    ''' True to forget them as well.
    ''' </summary>
    Public Sub Clear(Optional ClearAllPersonObject As Boolean = False)
        If ClearAllPersonObject Then
            lkPerson = Nothing
            lkPrison = Nothing
            lkEmployee = Nothing
            lkUser = Nothing
        End If
        gboxPhoto.Text = "Fotografie"
        mnuAddNewPhoto.Enabled = True
        mnuChangePhoto.Enabled = False
        mnuRemovePhoto.Enabled = False
        pboxPhoto.Visible = False
        lbNoPhoto.Visible = True
        btnAction.Visible = False

    End Sub

    ''' <summary>
    ''' Changes only the displayed picture; lkImg and the menu states are left as they were.
    ''' </summary>
    Public Property ZobrazenyObrazek As Image
        Get
            Return pboxPhoto.Image
        End Get
        Set(value As Image)
            pboxPhoto.Image = value
        End Set
    End Property

    Public Delegate Sub FotoChangedEventHandler()

End Class
