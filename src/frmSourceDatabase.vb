''' <summary>
''' Lets the user keep the list of database files stored through the application's registry object,
''' pick one as the default, remove entries and add new files. The constructor takes the registry
''' object and the default index at open. LoadAllDtb rebuilds the checked list from the registry
''' after each change, and lkLoading silences the list's event handlers while it does so. Checking
''' an entry writes the new default to the registry at once. On close, the default is compared with
''' the one seen at open, and if it differs the user may close the whole application.
''' </summary>
Public Class frmSourceDatabase

    ''' <summary>Vlastní formulář</summary>
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>Odkaz na třídu obsahující zdrojové databáze</summary>
    Private lkDtbSrc As clsDtbSrc
    ''' <summary>Odkaz na objekt čtení/zapisu do registrů</summary>
    Private lkWinReg As clsWinRegOfApp
    ''' <summary>Provádí se načítání dat, aby nedeojvalo k události kyď se mění hodnoty</summary>
    Private lkLoading As Boolean
    ''' <summary>Index validní DB na počátku</summary>
    Private lkOldIndex As Integer
    Public Sub New()

        lkDtbSrc = VISitorApp.MyDtb.DtbSrc
        lkWinReg = lkDtbSrc.WinReg
        lkLoading = False
        ' The default index at open is kept so btnClose_Click can tell whether the default was
        ' changed while the form was open.
        lkOldIndex = lkWinReg.IndexOfDefaultDatabase
        InitializeComponent()
    End Sub

    ''' <summary>Načte a předá do CLB všechny ulož databáze</summary>
    Private Sub LoadAllDtb()
        Dim lkCount As Integer
        Dim lkI As Integer
        ' Without this flag, SetItemChecked below would raise ItemCheck and write the default
        ' index back to the registry, and the handlers would act on a half-built list.
        lkLoading = True
        With lboxDtbs
            .Items.Clear()
            .SelectionMode = SelectionMode.One
            lkCount = lkWinReg.DatabasesCount
            For lkI = 0 To lkCount - 1
                lboxDtbs.Items.Add(lkWinReg.DatabaseName(lkI))
            Next
            ' Selection and check mark both come from the registry's default index, so the single
            ' checked entry is always the current default.
            .SelectedIndex = lkWinReg.IndexOfDefaultDatabase
            .SetItemChecked(.SelectedIndex, True)
            lblSelectedDtb.Text = "Vybraná databáze je " & lboxDtbs.Items.Item(.SelectedIndex)
        End With
        lkLoading = False
        ' The default entry is selected now, and it cannot be removed.
        btnRemoveDtb.Enabled = False
    End Sub

    Private Sub frmSourceDatabase_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LoadAllDtb()
    End Sub

    ''' <summary>Lze označit pouze jednu databázi jak výchozí</summary>
    Private Sub lboxDtbs_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles lboxDtbs.ItemCheck
        Dim lkI As Integer
        If lkLoading Then Exit Sub
        ' With one entry there is nothing to choose between, so no default is written.
        If lboxDtbs.Items.Count = 1 Then Exit Sub
        If e.NewValue = CheckState.Checked Then
            If lboxDtbs.Items.Count > 1 Then
                For lkI = 0 To lboxDtbs.Items.Count - 1
                    If lkI <> e.Index Then
                        ' Each uncheck raises ItemCheck again with NewValue Unchecked, which skips
                        ' this branch, so the handler does not loop.
                        lboxDtbs.SetItemChecked(lkI, False)
                    End If
                Next
            End If
            lblSelectedDtb.Text = "Vybraná databáze je " & lboxDtbs.Items.Item(e.Index)
            ' The default is saved to the registry as soon as it is checked, not when the form
            ' closes.
            lkWinReg.SetDefaultDtbIndex(e.Index)
        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        If lkOldIndex <> lkWinReg.IndexOfDefaultDatabase Then
            If MsgBox("Byla provedena změna databázového souboru. Chcete aplikaci ukončit?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ukončit aplikaci") = MsgBoxResult.Yes Then
                VISitorApp.CloseApplication()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub lboxDtbs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lboxDtbs.SelectedIndexChanged
        If lkLoading Then Exit Sub
        ' Only an unchecked entry, which is not the default, can be removed.
        btnRemoveDtb.Enabled = Not lboxDtbs.GetItemChecked(lboxDtbs.SelectedIndex)
    End Sub

    Private Sub btnRemoveDtb_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveDtb.Click

        Dim lkI As Integer
        Dim lkSelIndx As Integer
        lkSelIndx = lboxDtbs.SelectedIndex
        If lkSelIndx = lkWinReg.IndexOfDefaultDatabase Then
            MsgBox("Aktivní databázi nelze odstranit!", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Aktivní databáze")
            Exit Sub
        End If
        If MsgBox("Chcete odstranit položku " & lboxDtbs.Items.Item(lkSelIndx) & " ze seznamu?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Potvrzení") = MsgBoxResult.No Then Exit Sub
        ' Removing the last slot needs no shifting.
        If lkSelIndx = lboxDtbs.Items.Count - 1 Then
            lkWinReg.RemoveDatabaseName(lkSelIndx)
        Else
            ' Each later name moves down one slot. For example, with four entries and index 1
            ' removed, names 2 and 3 move to slots 1 and 2, and slot 3 is then deleted. A default
            ' or start index of 3 becomes 2.
            For lkI = lkSelIndx + 1 To lboxDtbs.Items.Count - 1
                ' The start index follows its file, so a shift alone does not count as a change on
                ' close.
                If lkI = lkOldIndex Then lkOldIndex = lkI - 1
                lkWinReg.SaveDatabaseName(lkWinReg.DatabaseName(lkI), lkI - 1)
                ' The default moves down with its file too.
                If lkI = lkWinReg.IndexOfDefaultDatabase Then lkWinReg.SetDefaultDtbIndex(lkI - 1)
            Next
            lkWinReg.RemoveDatabaseName(lboxDtbs.Items.Count - 1)
        End If
        LoadAllDtb()
    End Sub

    Private Sub btnAddNeewDtb_Click(sender As System.Object, e As System.EventArgs) Handles btnAddNeewDtb.Click
        Dim lkDialog As OpenFileDialog
        lkDialog = New OpenFileDialog()
        With lkDialog
            .Title = "Vybrete databázový soubor aplikace " & VISitorApp.AppName
            ' The filter pattern is the application's database file name, so the dialog only lists
            ' files with that name.
            .Filter = "Databázový soubor Access|" & VISitorApp.MyDtb.DtbFileName & ""
            If .ShowDialog(Me) = DialogResult.OK Then
                If MsgBox("Nastavit jako aktuální databázový soubor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Změna aktuální databáze") = MsgBoxResult.Yes Then
                    lkWinReg.SaveDatabaseNameAndSetAsDefault(.FileName, -1)
                Else
                    lkWinReg.SaveDatabaseName(.FileName, -1)
                End If
                LoadAllDtb()
            End If
        End With
    End Sub
End Class
