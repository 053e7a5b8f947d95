''' <summary>
''' Zobrazuje a umoznuje upravit datum narozeni osoby vcetne stavu, kdy datum neni znamo
''' </summary>
Public Class ucPersonBirthDate

#Region "private konstanty a proměnné"
    Private lkPerson As clsPerson
    Private lkLoading As Boolean
#End Region

#Region "Property"
    Public Property Person As clsPerson
        Get
            Return lkPerson
        End Get
        Set(ByVal value As clsPerson)
            LoadData(value)
        End Set
    End Property

    Public Property GroupBoxLabel As String
        Get
            Return gboxBirthDate.Text
        End Get
        Set(ByVal value As String)
            gboxBirthDate.Text = value
        End Set
    End Property
#End Region

#Region "Pomocné procedury a funkce"
    ''' <summary>
    ''' Naplni prvky daty osoby. Bez osoby jsou prvky zakazany, aby se zmena nedostala k zadnemu zaznamu.
    ''' </summary>
    Private Sub LoadData(ByVal forPerson As clsPerson)
        lkLoading = True

        lkPerson = forPerson
        If lkPerson IsNot Nothing Then
            checkBDIsNotKnow.Enabled = True
            checkBDIsNotKnow.Checked = lkPerson.BirthDateIsNotKnow
            dtpBirthDate.Enabled = Not lkPerson.BirthDateIsNotKnow
            ' nezname datum je ulozeno jako 31.12.9999, coz je mimo rozsah DateTimePickeru,
            ' proto se v tom pripade nabidne dnesni datum
            If lkPerson.BirthDateIsNotKnow Then
                dtpBirthDate.Value = Now.Date
            Else
                dtpBirthDate.Value = lkPerson.BirthDate
            End If
        Else
            checkBDIsNotKnow.Checked = False
            checkBDIsNotKnow.Enabled = False
            dtpBirthDate.Enabled = False
        End If

        lkLoading = False
    End Sub
#End Region

#Region "Controllery"
    ''' <summary>
    ''' Datum se uklada az po opusteni prvku, ne pri kazde zmene hodnoty
    ''' </summary>
    Private Sub dtpBirthDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpBirthDate.Validated
        If lkLoading Then Exit Sub
        ' nezmenene datum se nezapisuje
        If dtpBirthDate.Value.Date <> lkPerson.BirthDate Then
            lkPerson.ChangeBirthDate(dtpBirthDate.Value.Date, False)
        End If
    End Sub

    Private Sub checkBDIsNotKnow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBDIsNotKnow.CheckedChanged
        If lkLoading Then Exit Sub
        dtpBirthDate.Enabled = Not checkBDIsNotKnow.Checked
        If checkBDIsNotKnow.Checked Then
            ' nezname datum narozeni se zapisuje jako 31.12.9999
            lkPerson.ChangeBirthDate(#12/31/9999#, True)
        Else
            lkPerson.ChangeBirthDate(dtpBirthDate.Value.Date, False)
        End If
    End Sub
#End Region

End Class
