' A user control that shows one prison photo with its photo type and main-photo flag, and lets the
' user replace, delete or add a photo. Every display passes through LoadDataForPrisonFoto, which
' fills the type combo, picture box, caption and checkbox and stores the photo and its prison in
' fields. The lkLoading flag is raised while controls are filled so the combo and checkbox
' handlers don't write those changes back into the photo object. Wanted button states are kept in
' ButtonStatus fields and reapplied on each load, and deletion or creation is reported to the host
' through events.
Imports VISitor.mdlApp

Public Class ucPrisonFoto
    ''' <summary>
    ''' Holds the wanted state of one button; LoadDataForPrisonFoto copies it onto the real button
    ''' on each load, so settings made before a photo is loaded still take effect.
    ''' </summary>
    Private Structure ButtonStatus
        Public ButtonVisible As Boolean
        Public ButtonEnable As Boolean
    End Structure

    Private lkPrisonFoto As clsPrisonFoto
    ''' <summary>
    ''' The prison that new photos are added to, set by SetPrison or taken from the loaded photo;
    ''' btnNew_Click dereferences it, so it must be set before that button is used.
    ''' </summary>
    Private lkPrisonsFoto As clsPrison

    Private lkBtnReplace As ButtonStatus
    Private lkBtnRemove As ButtonStatus
    Private lkBtnNew As ButtonStatus

    ''' <summary>
    ''' True while code itself fills controls; the change handlers test it so those fills are not
    ''' saved as user edits.
    ''' </summary>
    Private lkLoading As Boolean = False

    Public Event FotoHasBeenDeleted()
    Public Event NewPrisonFotoWasCreated(ByVal nPFoto As clsPrisonFoto)

    ''' <summary>
    ''' Builds a fresh clsPrisonFoto from the id and loads that object, replacing the instance held
    ''' before.
    ''' </summary>
    Private Sub LoadDataForPrisonFoto(ByVal id As Integer)
        LoadDataForPrisonFoto(New clsPrisonFoto(id))
    End Sub
    Private Sub LoadDataForPrisonFoto(ByVal pf As clsPrisonFoto)
        lkLoading = True
        ' The combo is cleared and refilled on every load, so its selection is restored afterwards
        ' by setting Text to the type name.
        Call LoadFotoTypeToCombo(Me.cboxFotoType)
        If pf Is Nothing = False Then
            pf.Foto.LoadToPictureBox(Me.pboxPrisonFoto)
            gboxprisonFoto.Text = pf.Prison.PrisonName & " - " & pf.PrisonFotoType.FotoTypeName
            Me.cboxFotoType.Text = pf.PrisonFotoType.FotoTypeName
            Me.checkMainPrisonFoto.Checked = pf.IsMainPrisonFoto
            Me.cboxFotoType.Text = pf.PrisonFotoType.FotoTypeName

            lkPrisonFoto = pf
            lkPrisonsFoto = pf.Prison

            btnReplace.Visible = lkBtnReplace.ButtonVisible
            btnReplace.Enabled = lkBtnReplace.ButtonEnable

            btnRemove.Visible = lkBtnRemove.ButtonVisible
            btnRemove.Enabled = lkBtnRemove.ButtonEnable

            btnNew.Visible = lkBtnNew.ButtonVisible
            btnNew.Enabled = lkBtnNew.ButtonEnable
        Else
            btnReplace.Enabled = False
            btnRemove.Enabled = False
        End If
        lkLoading = False
    End Sub

    Private Sub ReLoadData()
        ' Needs a loaded photo; with lkPrisonFoto set to Nothing this line fails.
        LoadDataForPrisonFoto(lkPrisonFoto.PrisonFotoId)
    End Sub

    Private Sub LoadFotoTypeToCombo(ByVal cb As ComboBox)
        'Naplní uvedený ComboBox typy fotografií pro trýdy osobá = vězeň...

        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT iPhotoTypes.iPhotoType  FROM iPhotoTypes WHERE (((iPhotoTypes.PersonRole)=2));")
        With rs
            cb.Items.Clear()
            cb.DisplayMember = "FotoTypeName"
            If .RecordCount > 0 Then
                ' Steps RecordCount times with MoveNext, so it depends on the recordset reporting
                ' a real count; with zero rows the combo stays empty.
                For a As Integer = 1 To .RecordCount
                    cb.Items.Add(New clsFotoType(CInt(.Fields("iPhotoType").Value)))
                    .MoveNext()
                Next a
            End If
            .Close()
        End With
    End Sub
    Public Sub SetPrison(ByVal prs As clsPrison)
        ' Only takes effect while no photo is loaded; once one is loaded the prison comes from
        ' that photo.
        If lkPrisonFoto Is Nothing Then
            lkPrisonsFoto = prs
        Else
            'nelze měnit všude by se změnila jen referece
        End If
    End Sub


    Public Property PrisonFoto() As clsPrisonFoto
        Get
            Return Me.lkPrisonFoto
        End Get
        Set(ByVal pf As clsPrisonFoto)
            ' Assigning Nothing is ignored and the current photo stays; clearing is done only by
            ' btnRemove_Click.
            If pf Is Nothing = False Then
                Call LoadDataForPrisonFoto(pf)
            End If
        End Set
    End Property
    Private Function GetImageFileByDialog(ByVal dlgTitle As String) As String
        Dim ofd As New OpenFileDialog
        With ofd
            .Title = dlgTitle
            .Filter = "Soubor JPG|*.jp*g|soubor BMP|*.bmp|Soubor PNG|*.png"
            .Multiselect = False
            .CheckFileExists = True

            If .ShowDialog(Me.FindForm) = Windows.Forms.DialogResult.OK Then
                Return .FileName
            End If
        End With
        ' Returned when the dialog is cancelled; callers treat an empty name as no choice.
        Return ""
    End Function
    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        Dim fn As String = GetImageFileByDialog("Vyberte soubor s fotografií")
        If fn.Length > 0 Then
            ' The photo is replaced on the object, then ReLoadData rebuilds it from its id so the
            ' display shows the stored result.
            lkPrisonFoto.ReplaceFoto(New clsDtbImage(fn))
            Call ReLoadData()
        End If
    End Sub
    Public WriteOnly Property AllButtonsVisible() As Boolean
        Set(ByVal value As Boolean)
            ' Goes through the single-button properties so both the stored state and the live
            ' button change.
            RemoveButtonVisible = value
            ReplaceButtonVisible = value
            NewButtonVisible = value
        End Set
    End Property
    Public WriteOnly Property AllButtonsEnable() As Boolean
        Set(ByVal value As Boolean)
            ' Same pattern for the enabled state of all three buttons.
            RemoveButtonEnable = value
            ReplaceButtonEnable = value
            NewButtonEnable = value

        End Set
    End Property

    Public Property ReplaceButtonVisible() As Boolean
        Get
            Return lkBtnReplace.ButtonVisible
        End Get
        Set(ByVal value As Boolean)
            lkBtnReplace.ButtonVisible = value
            btnReplace.Visible = value

        End Set
    End Property
    Public Property NewButtonVisible() As Boolean
        Get
            Return lkBtnNew.ButtonVisible
        End Get
        Set(ByVal value As Boolean)
            lkBtnNew.ButtonVisible = value
            btnNew.Visible = value

        End Set
    End Property
    Public Property NewButtonEnable() As Boolean
        Get
            Return lkBtnNew.ButtonEnable
        End Get
        Set(ByVal value As Boolean)
            lkBtnNew.ButtonEnable = value
            btnNew.Enabled = value

        End Set
    End Property
    Public Property RemoveButtonVisible() As Boolean
        Get
            Return lkBtnRemove.ButtonVisible
        End Get
        Set(ByVal value As Boolean)
            lkBtnRemove.ButtonVisible = value
            btnRemove.Visible = value
        End Set
    End Property
    Public Property ReplaceButtonEnable() As Boolean
        Get
            Return lkBtnReplace.ButtonEnable
        End Get
        Set(ByVal value As Boolean)
            lkBtnReplace.ButtonEnable = value
            btnReplace.Enabled = value
        End Set
    End Property
    Public Property RemoveButtonEnable() As Boolean
        Get
            Return lkBtnRemove.ButtonEnable
        End Get
        Set(ByVal value As Boolean)
            lkBtnRemove.ButtonEnable = value
            btnRemove.Enabled = value

        End Set
    End Property


    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lkPrisonFoto Is Nothing = False Then
            ' Answering No leaves the photo and the display untouched.
            If MsgBox("Opravdu smazat fotografii?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Potvrdit odstranění") = MsgBoxResult.No Then
                Exit Sub
            End If
            lkPrisonFoto.RemovePrisonFoto()
            lkPrisonFoto = Nothing
            ' After removal the app's no-image picture is shown and the fields are cleared inside
            ' an lkLoading block so the change handlers stay idle.
            pboxPrisonFoto.Image = VISitorApp.GetNoImage.DtbImgImage
            Me.lkLoading = True
            Me.cboxFotoType.SelectedItem = Nothing
            Me.cboxFotoType.Text = ""
            Me.checkMainPrisonFoto.Checked = False
            Me.lkLoading = False

            Me.gboxprisonFoto.Text = "Fotografie"
            btnReplace.Enabled = False
            btnRemove.Enabled = False
            ' The new button returns to its stored enabled state so another photo can be added
            ' right away.
            btnNew.Enabled = Me.lkBtnNew.ButtonEnable

            RaiseEvent FotoHasBeenDeleted()
        End If
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim fn As String = GetImageFileByDialog("Vyberte soubor s novou fotografií")
        If fn.Length > 0 Then
            ' Adds the file as a new photo of the current prison, then loads it, which sets
            ' lkPrisonFoto and reapplies the button states before the host is told through the
            ' event.
            Dim nPFoto As clsPrisonFoto = lkPrisonsFoto.PrisonFotos.AddNewPrisonFoto(New clsDtbImage(fn), 1)
            Call LoadDataForPrisonFoto(nPFoto)
            RaiseEvent NewPrisonFotoWasCreated(nPFoto)

        End If
    End Sub

    Private Sub checkMainPrisonFoto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkMainPrisonFoto.CheckedChanged
        ' Saves the flag only for a user change while a photo is loaded.
        If lkLoading = False AndAlso lkPrisonFoto IsNot Nothing Then
            lkPrisonFoto.IsMainPrisonFoto = Me.checkMainPrisonFoto.Checked
        End If
    End Sub

    Private Sub cboxFotoType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxFotoType.SelectedIndexChanged
        ' Writes the chosen type straight to the photo object; when the selection is cleared the
        ' cast yields Nothing.
        If lkLoading = False AndAlso lkPrisonFoto IsNot Nothing Then
            lkPrisonFoto.PrisonFotoType = CType(cboxFotoType.SelectedItem, clsFotoType)
        End If
    End Sub
End Class
