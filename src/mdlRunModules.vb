''' <summary>
''' Spouští moduly činností uživatele. Činnost je určena svým ActivityId, který odpovídá
''' hodnotám clsAppUser.uUserActivity. Činnosti, které jsou jen oprávněním ověřovaným jinde
''' (CanDoingThis), neotevírají nic.
''' </summary>
Module mdlRunModules

    ''' <summary>
    ''' Otevře formulář činnosti modálně nad hlavním oknem a vrátí se po jeho zavření.
    ''' </summary>
    Public Sub RunModule(ByVal activity As clsActivityOfUser)
        Dim owner As frmMDI = VISitorApp.GetMainForm
        Select Case activity.ActivityId
            Case clsAppUser.uUserActivity.AddNewPerson
                VISitorApp.MyGenerator.CreateNewPersonWithDialog()
            Case clsAppUser.uUserActivity.EditPerson
                Dim dlg As New frmSelectPerson
                dlg.ShowDialog(owner)
                If dlg.SelectedPerson IsNot Nothing Then
                    dlg.SelectedPerson.ShowFormToEditPerson(owner)
                End If
            Case clsAppUser.uUserActivity.CanWatchPerson
                Call New frmPersons().ShowDialog(owner)
            Case clsAppUser.uUserActivity.AddNewEmployee
                Call New frmCreateNewEmployee().ShowDialog(owner)
            Case clsAppUser.uUserActivity.EditEmployee, clsAppUser.uUserActivity.RemoveEmployee
                Call New frmEmployers().ShowDialog(owner)
            Case clsAppUser.uUserActivity.CreateNewUser
                Call New frmCreateNewUser().ShowDialog(owner)
            Case clsAppUser.uUserActivity.EditUser, clsAppUser.uUserActivity.RemoveUser, clsAppUser.uUserActivity.CanWatchUsers
                Call New frmUsers().ShowDialog(owner)
            Case clsAppUser.uUserActivity.CreateNewPrison
                Call New frmCreateNewPrison().ShowDialog(owner)
            Case clsAppUser.uUserActivity.EditPrisonData, clsAppUser.uUserActivity.ReadPrisonData
                Dim dlg As New frmDlgSelectPrison
                If dlg.ShowDialog(owner) = DialogResult.OK AndAlso dlg.SelectedPrison IsNot Nothing Then
                    dlg.SelectedPrison.ShowDetailForm(owner)
                End If
            Case clsAppUser.uUserActivity.CreateNewVisit
                Call New frmNewVisit().ShowDialog(owner)
            Case clsAppUser.uUserActivity.CreateNewVisitDay
                Call New frmAddNewVisitDay().ShowDialog(owner)
            Case clsAppUser.uUserActivity.CanWatchVisitDays
                ' The list of visits of the visit day on the date asked for.
                Dim den As clsVisitDay = AskForVisitDay("Seznam návštěv")
                If den IsNot Nothing Then den.PrintVisitDayReport()
            Case clsAppUser.uUserActivity.SetVisitDayBlocked
                ' Blocks the visit day on the date asked for, with the reason asked for (Storno blocks nothing).
                Dim den As clsVisitDay = AskForVisitDay("Blokování návštěvního dne")
                If den IsNot Nothing Then
                    Dim duvod As String = InputBox("Důvod zablokování:", "Blokování návštěvního dne")
                    If duvod <> "" Then den.BlockedInfo.SetVisitDayBlocked(duvod)
                End If
            Case clsAppUser.uUserActivity.EditIndexes
                Call New frmAppSetting().ShowDialog(owner)
            Case clsAppUser.uUserActivity.ExplorePrisonHouse
                Call New frmPrisonHouseExplorer().ShowDialog(owner)
        End Select
    End Sub

    ''' <summary>
    ''' Zeptá se na datum a vrátí návštěvní den toho data, nebo Nothing, když datum není platné nebo v něm návštěvní den není.
    ''' </summary>
    Private Function AskForVisitDay(ByVal title As String) As clsVisitDay
        Dim den As String = InputBox("Datum dne návštěv:", title, Format(Today, "d"))
        If Not IsDate(den) Then Return Nothing
        Dim id As Integer = VISitorApp.GetVisitDayIdByDate(CDate(den))
        If id = 0 Then Return Nothing
        Return New clsVisitDay(id)
    End Function

End Module
