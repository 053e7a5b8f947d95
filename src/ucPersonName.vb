''' <summary>
''' Shows a person's name as a vertical stack of labelled text boxes and turns the box buttons and
''' text edits into changes on the person's name. LoadData builds the stack from
''' lkPerson.Jmeno.AllNames. It reuses the two designer boxes for the main first name and main
''' surname, and creates a new box for each additional part. ItemClick and ItemTextValidated write
''' changes through lkPerson.Jmeno. ReLoadData then rebuilds the person from its PersonId and reruns
''' LoadData, after which ChangeNameOfPerson is raised. WasResized tells the host when the stack
''' changed the control's height.
''' </summary>
Public Class ucPersonName


#Region "private konstanty a proměnné"
    Private lkPerson As clsPerson
    ''' <summary>
    ''' Container of utxtMainFname, captured in the constructor; boxes created for additional name
    ''' parts are added to and removed from it.
    ''' </summary>
    Private lkParentOfControls As Control
    ''' <summary>
    ''' One row of the stack: the box showing it, whether that box is a designer box, and the name
    ''' entry it edits.
    ''' </summary>
    Private Structure lksData
        Dim NameControl As ucTextBox
        Dim IsBaseControl As Boolean
        Dim NameData As VISitor.clsPersonName.lksJmeno
    End Structure
    ''' <summary>
    ''' The rows in display order; only rows whose IsBaseControl is False are removed and disposed
    ''' on the next load.
    ''' </summary>
    Private lkName As ArrayList
#End Region
#Region "Události"
    ''' <summary>
    ''' Raised by LoadData only when the computed height differs from the current one, so the host
    ''' can re-layout.
    ''' </summary>
    Public Event WasResized(sender As Control)
#End Region
#Region "Pomocné procedury a funkce"
    ''' <summary>
    ''' Rebuilds every row from the current person and must run after lkPerson is set; the two base
    ''' boxes are refilled in place, never disposed.
    ''' </summary>
    Private Sub LoadData()
        With lkPerson.Jmeno.AllNames
            Dim iCtrlHight As Integer = 0, iFnameCount = 0, iSnameCount = 0, iControlCount = 0
            ' Null on the first load, when no boxes have been created yet.
            If lkName Is Nothing = False Then
                For inx = 1 To lkName.Count
                    Dim pNm As lksData = lkName(inx - 1)
                    If pNm.IsBaseControl = False Then
                        lkParentOfControls.Controls.Remove(pNm.NameControl)
                        pNm.NameControl.Dispose()
                    End If
                Next
            End If
            lkName = New ArrayList
            For inx = 1 To .Count
                Dim pNm As New lksData
                pNm.NameData = .Item(inx - 1)

                Select Case pNm.NameData.Vtyp
                    Case clsPersonName.eNamesTypes.ntHlavniJmeno
                        utxtMainFname.xSetData("jméno:", pNm.NameData.Slovo.Jmeno, True)
                        utxtMainFname.xButtonText = "+ jméno"
                        pNm.NameControl = utxtMainFname
                        pNm.IsBaseControl = True

                        With pNm.NameControl
                            ' On a base box, xTag holds the type of part its button adds;
                            ' ItemClick recognises this enum value as an add request rather than a
                            ' delete.
                            .xTag = clsPersonName.eNamesTypes.ntDalsiJmeno
                            .xTag2 = pNm.NameData
                            .lblPopisek.Font = New Font(.lblPopisek.Font, FontStyle.Bold)
                            .xbtnToolTip = "Přidá další část jména"
                        End With
                        ' Counting the main name as 1 makes the first additional name read "2.
                        ' jméno" when the main entry comes earlier in AllNames.
                        iFnameCount += 1
                        iControlCount += 1
                    Case clsPersonName.eNamesTypes.ntHlavniPrijmeni
                        utxtMainSname.xSetData("příjmení:", pNm.NameData.Slovo.Jmeno, True)
                        utxtMainSname.xButtonText = "+ příjmení"
                        pNm.NameControl = utxtMainSname
                        pNm.IsBaseControl = True

                        With pNm.NameControl
                            .lblPopisek.Font = New Font(.lblPopisek.Font, FontStyle.Bold)
                            .xTag = clsPersonName.eNamesTypes.ntDalsiPrijmeni
                            .xTag2 = pNm.NameData
                            .xbtnToolTip = "Přidá další část příjmení"
                        End With
                        iSnameCount += 1
                        iControlCount += 1
                    Case Else

                        ' Any type other than the two main ones gets a freshly created box in the
                        ' shared container.
                        pNm.NameControl = New ucTextBox
                        pNm.IsBaseControl = False
                        lkParentOfControls.Controls.Add(pNm.NameControl)

                        With pNm.NameControl
                            Select Case pNm.NameData.Vtyp
                                Case clsPersonName.eNamesTypes.ntDalsiJmeno
                                    iFnameCount += 1
                                    .xSetData(CType(iFnameCount, String) & ". jméno", pNm.NameData.Slovo.Jmeno, True)
                                    .xbtnToolTip = "Odstranit položku jména '" & pNm.NameData.Slovo.Jmeno & "'"
                                Case clsPersonName.eNamesTypes.ntDalsiPrijmeni
                                    iSnameCount += 1
                                    .xSetData(CType(iSnameCount, String) & ". příjmení", pNm.NameData.Slovo.Jmeno, True)
                                    .xbtnToolTip = "Odstranit položku příjmení '" & pNm.NameData.Slovo.Jmeno & "'"
                                Case Else
                                    ' Entries of any other type get no handlers and no list row.
                                    GoTo loo
                            End Select

                            .xButtonText = "X"
                            .xButtonForeColor = Color.Red
                            ' Integer division narrows the delete button, e.g. 75 becomes 25; each
                            ' box is new, so this happens once per box.
                            .btnButton.Width = .btnButton.Width \ 3
                            ' For additional parts, both tags hold the name entry, so a button
                            ' click leads to the delete confirmation in ItemClick.
                            .xTag = pNm.NameData
                            .xTag2 = .xTag
                            .Visible = True
                            iControlCount += 1
                        End With
                End Select

                ' The two base boxes are reused on every load, so their earlier handlers are removed first.
                RemoveHandler pNm.NameControl.ButtonClick, AddressOf Me.ItemClick
                RemoveHandler pNm.NameControl.TextValidated, AddressOf Me.ItemTextValidated
                AddHandler pNm.NameControl.ButtonClick, AddressOf Me.ItemClick
                AddHandler pNm.NameControl.TextValidated, AddressOf Me.ItemTextValidated
                lkName.Add(pNm)
loo:        Next
            ' Pins the first box to the left edge; every later row takes this box's Left.
            utxtMainFname.Location = New Point(0, utxtMainFname.Top)

            ' Rows from the second on are spaced by one box height below the first, e.g. Top 20
            ' and Height 25 put the third row at 20 + 25*2 = 70.
            For inx = 2 To lkName.Count
                Dim pNm As lksData = lkName(inx - 1)
                pNm.NameControl.Location = New Point(utxtMainFname.Left, utxtMainFname.Top + (utxtMainFname.Height * (inx - 1)))
                iCtrlHight = pNm.NameControl.Top + pNm.NameControl.Height
            Next

            ' Adds the top offset again as bottom margin: with the third row ending at 95, the
            ' height becomes 115; with a single row it is just the top offset.
            Dim iHight As Integer = iCtrlHight + utxtMainFname.Top
            If Me.Height <> iHight Then
                Me.ClientSize = New Size(Me.Width, iHight)
                RaiseEvent WasResized(Me)
            End If
        End With
    End Sub
#End Region
#Region "Property"
    Public Property Person As clsPerson
        Get
            Return lkPerson
        End Get
        Set(ByVal value As clsPerson)
            ' Nothing is ignored, so the previous person and its boxes stay shown.
            If value Is Nothing Then
            Else
                lkPerson = value
                Me.LoadData()
            End If
        End Set
    End Property

    Public Property GroupBoxLabel As String
        Get
            Return gboxNamePanel.Text
        End Get
        Set(ByVal value As String)
            gboxNamePanel.Text = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The container is read after InitializeComponent, since the designer boxes have no parent
    ''' before it.
    ''' </summary>
    Sub New()

        ' Tato metoda je požadována návrhářem.
        InitializeComponent()

        ' Inicializujte všechny prvky po volání InitializeComponent().
        lkParentOfControls = utxtMainFname.Parent
    End Sub

#Region "Controllery"

    Public Event ChangeNameOfPerson(prs As clsPerson)

    ''' <summary>
    ''' Handles a finished edit; sender is the box's tag and must be a name entry, since the cast is
    ''' done without a check.
    ''' </summary>
    Public Sub ItemTextValidated(ByVal txt As TextBox, ByVal sender As Object)
        If txt Is Nothing Or sender Is Nothing Then Exit Sub
        Dim TxtOnTextBox As String = txt.Text
        Dim pNameData = CType(sender, VISitor.clsPersonName.lksJmeno) 'taginf info about source type
        Dim TxtFromPersonName As String = pNameData.Slovo.Jmeno

        ' Empty text is treated like the delete button, which asks for confirmation before
        ' removing the part.
        If TxtOnTextBox.Length > 0 Then
            If TxtOnTextBox <> TxtFromPersonName Then

                Dim pWord As New clsWordOfName(TxtOnTextBox, 1)

                ' Points the existing assignment at the new word instead of editing the old word's
                ' text.
                lkPerson.Jmeno.ChangeWordOfName(pNameData.IdOfAssignWordToPerson, pWord.Id)
                Me.ReLoadData()
                RaiseEvent ChangeNameOfPerson(lkPerson)
            End If
        Else
            Me.ItemClick(sender)
        End If
    End Sub

    ''' <summary>
    ''' sender is the box tag. An eNamesTypes value opens the add dialog for that kind of part; any
    ''' other value is taken as a name entry and deleted after a Yes answer.
    ''' </summary>
    Public Sub ItemClick(ByVal sender As Object)
        If sender Is Nothing = False Then


            If TypeOf sender Is clsPersonName.eNamesTypes Then
                Select Case CType(sender, clsPersonName.eNamesTypes)
                    Case clsPersonName.eNamesTypes.ntDalsiJmeno
                        Dim frm As New frmDlgForAddNewPartOfPersonName
                        frm.StartPosition = FormStartPosition.CenterParent
                        frm.ShowDialog(New VISitor.clsTypeOfName(VISitor.clsPersonName.eNamesTypes.ntDalsiJmeno))
                        ' A null word means the dialog ended without a new word, so nothing
                        ' changes and no event is raised.
                        If frm.xNewWordOfName Is Nothing = False Then
                            lkPerson.Jmeno.AddPartOfName(frm.xNewWordOfName.Jmeno, frm.SelectedNameType.tonId, False)
                            Me.ReLoadData()
                            RaiseEvent ChangeNameOfPerson(lkPerson)
                        End If
                        frm.Dispose()

                    Case clsPersonName.eNamesTypes.ntDalsiPrijmeni
                        Dim frm As New frmDlgForAddNewPartOfPersonName
                        frm.StartPosition = FormStartPosition.CenterParent
                        frm.ShowDialog(New VISitor.clsTypeOfName(VISitor.clsPersonName.eNamesTypes.ntDalsiPrijmeni))
                        If frm.xNewWordOfName Is Nothing = False Then
                            lkPerson.Jmeno.AddPartOfName(frm.xNewWordOfName.Jmeno, frm.SelectedNameType.tonId, False)
                            Me.ReLoadData()
                            RaiseEvent ChangeNameOfPerson(lkPerson)
                        End If
                        frm.Dispose()
                End Select

                Exit Sub
            End If

            Dim pName As VISitor.clsPersonName.lksJmeno = sender
            If MsgBox("Odstranit slovo '" & pName.Slovo.Jmeno & "'", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Potvrzení operace odstranění") = MsgBoxResult.Yes Then

                lkPerson.Jmeno.DeleteWordOfName(pName.IdOfAssignWordToPerson)
                Me.ReLoadData()
                RaiseEvent ChangeNameOfPerson(lkPerson)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a new clsPerson from the same PersonId so the display reflects the name after the
    ''' change, then rebuilds the rows.
    ''' </summary>
    Private Sub ReLoadData()
        lkPerson = New clsPerson(lkPerson.PersonId)
        Me.LoadData()
    End Sub

#End Region


End Class
