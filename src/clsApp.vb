Option Strict Off
Option Explicit On

''' <summary>
''' Třída s vlastnostmi a metodami pro manipulaci s vlastnostmi aplikace
''' </summary>
Public Class clsApp
    'Nastavení hodnot konstant
    Private Const lkcMaxResultCount = 15
    ''' <summary>
    ''' The constructor always loads the settings row with this idAppSetting.
    ''' </summary>
    Private Const cIdOfAppSetting As Integer = 1
    'Základní nastavení

    ''' <summary>
    ''' Vnitřní id uloženého nastavení
    ''' </summary>
    Private lkMyLocalSettingId As Integer
    ''' <summary>
    ''' Název aplikace - obrazovkový
    ''' </summary>
    Private lkMyAppCaption As String = ""
    ''' <summary>
    ''' Doplňkový popis programu
    ''' </summary>
    Private lkAppDescription As String = ""
    ''' <summary>
    ''' Výchozí věznice
    ''' </summary>
    Private lkVezniceId As Integer = 2
    ''' <summary>
    ''' Čas začátku návštěv
    ''' </summary>
    Private lkVisitStartTime As Date
    ''' <summary>
    ''' Čas konce návštěv
    ''' </summary>
    Private lkVisitEndTime As Date
    ''' <summary>
    ''' Délka časového intervalu v minutách
    ''' </summary>
    Private lkVisitInterval As Integer = 0
    ''' <summary>
    ''' Maximální počet návštěv v 1 časovém intervalu
    ''' </summary>
    Private lkVisitMaxCountInInterval As Integer = 0
    ''' <summary>
    ''' Maximal délka návštěvy v minutách
    ''' </summary>
    Private lkVisitMaxVisitLength As Integer = 0
    ''' <summary>
    ''' Určuje, zda je třeba se pro přístup do programu používat heslo
    ''' </summary>
    Private lkGlobalUserMustUsePassword As Boolean = True
    ''' <summary>
    ''' Maximální počet pokusů uživatele o zadání hesla, než se sezení uzavře
    ''' </summary>
    ''' <remarks>Pokud je maximální počet nula, počet pokusů není omezen</remarks>
    Private lkPassFailAttemp As Integer = 0
    ''' <summary>
    ''' Nastavení minimální délky hesla uživatele
    ''' </summary>
    ''' <remarks>Hodnota 0 zastavuje nastavení omezení velikosti hesla</remarks>
    Private lkMinimalPassLen As Integer = cMinimalUserPassWordLenght
    ''' <summary>
    ''' Výchozí země bydliště
    ''' </summary>
    Private lkCountryId As Integer = 0
    ''' <summary>
    ''' Pomocná logická proměnná oznamující, zda je možné ukládat změněná nastavení
    ''' </summary>
    Private lkPauseAutoSAving As Boolean = False
    ''' <summary>
    ''' Pomocná logická proměnná pro případ, kdy je potřeba uložit nastavení a nelze to provést
    ''' </summary>
    Private lkMustSave As Boolean = False

    ''' <summary>
    ''' povolení použití nápovědy TurboHelp v režmu HELP (běžící režim programu)
    ''' </summary>
    Private lkTurboHelpActiveMode As Boolean
    ''' <summary>
    ''' povolení použití nápovědy TurboHelp v režmu CREATING (při tvorbě obrazovek)
    ''' </summary>
    Private lkTurboHelpCreatingMode As Boolean
    ''' <summary>
    ''' Načítat znovu texty pro TurboHelp přímo z databáze
    ''' </summary>
    Private lkTurboHelpLoadControls As Boolean
    ''' <summary>
    ''' Maximální počet řádků, které bude mít databázová obálka
    ''' </summary>
    Private lkMaxResultRowsCount As Integer = lkcMaxResultCount
    'Další odkazy

    ''' <summary>
    ''' Vazba na třídu, která řeší operace děkující problematice věznic
    ''' </summary>
    Private lkMyPrisonHouse As clsPrisonHouse
    ''' <summary>
    ''' Vazba na třídu pro ovládání dat uložených v ACCESS
    ''' </summary>
    Private lkMyDtb As clsVISitorDtb = New clsVISitorDtb
    ''' <summary>
    ''' Vazba na třídu pro generování dynamického XML scénáře 
    ''' </summary>
    ''' <remarks>Tato třída umí spolupracovat s aplikační databází</remarks>
    Private lkMyGenerator As clsGenerator
    ''' <summary>
    ''' Odkaz na objekt současně přihlášeného uživatele do programu
    ''' </summary>
    Private lkCurrentUser As clsAppUser
    '''<summary>
    '''Pomocná třída, díky které se naplňují ComboBoxové či Listové prvky programu
    '''</summary>
    Private lkComboFiller As clsComboFiller
    ''' <summary>
    ''' Odkaz na hlavní menu 
    ''' </summary>
    Private lkMainMenuStrip As MenuStrip
    ''' <summary>
    ''' Hlavní Form MDI
    ''' </summary>
    Private lkFrmMain As frmMDI
    ''' <summary>
    ''' Konstruktor, načítá data o programu
    ''' </summary>
    Public Sub New()
        'Vytvoření objektů
        lkMyDtb = New clsVISitorDtb
        lkMyGenerator = New clsGenerator
        lkComboFiller = New clsComboFiller

        'Načtení dat o programu z databáze
        LoadData(cIdOfAppSetting)
    End Sub
    ''' <summary>
    ''' Kompletní vazba na třídu obslouhující databázi aplikace
    ''' </summary>
    ''' <value>Aplikační databázový objekt</value>
    ''' <returns>Objekt pro komunikaci s aplikační databází</returns>
    Public ReadOnly Property MyDtb() As clsVISitorDtb
        Get
            MyDtb = lkMyDtb
        End Get
    End Property
    Public ReadOnly Property ComboBoxFiller() As clsComboFiller
        Get
            ComboBoxFiller = lkComboFiller
        End Get
    End Property
    ''' <summary>
    ''' Vazba na generátor vnitřních rozhraní programu
    ''' </summary>
    ''' <returns>Objekt VISitorXmlGenerator</returns>
    Public ReadOnly Property MyGenerator() As clsGenerator
        Get
            MyGenerator = lkMyGenerator
        End Get
    End Property
    Private Sub LoadData(ByVal id As Integer)
        'Načte všechny vlastnosti aplikace
        Dim rec As ADODB.Recordset
        rec = lkMyDtb.GetRecForRead("SELECT tblApp.* FROM tblApp WHERE (((tblApp.idAppSetting)=" & id & "));")
        With rec
            ' When no row matches, every setting keeps its initializer and lkMyLocalSettingId
            ' stays 0. The next SaveData then finds no row and offers to create one.
            If .RecordCount > 0 Then
                ' From here on, a field that cannot be read or converted is skipped. Its variable
                ' keeps its initializer value, for example HomePrisonHouse 2, MinPassLen 5 and
                ' MaxResultRowsCount 15.
                On Error Resume Next
                lkMyLocalSettingId = id
                lkMyAppCaption = .Fields("AppName").Value & ""
                lkAppDescription = .Fields("Description").Value & ""
                lkVezniceId = .Fields("HomePrisonHouse").Value
                lkGlobalUserMustUsePassword = .Fields("GlobalUserMustUsePassword").Value
                lkPassFailAttemp = .Fields("PassFailAttemp").Value
                lkMinimalPassLen = .Fields("MinPassLen").Value
                lkCountryId = .Fields("DefaultCountryId").Value
                lkVisitStartTime = .Fields("VisitStartTime").Value
                lkVisitEndTime = .Fields("VisitEndTime").Value
                lkVisitInterval = .Fields("VisitInterval").Value
                lkVisitMaxCountInInterval = .Fields("VisitMaxCountInInterval").Value
                lkVisitMaxVisitLength = .Fields("VisitMaxLen").Value
                'nápověda
                lkTurboHelpActiveMode = .Fields("TurboHelpActive").Value
                lkTurboHelpCreatingMode = .Fields("TurboHelpCreating").Value
                lkTurboHelpLoadControls = .Fields("TurboHelpLoadControls").Value
                lkMaxResultRowsCount = .Fields("MaxResultRowsCount").Value
            End If
            ' The recordset is closed whether or not a row was found.
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Every property setter ends here. While saving is paused, a change only raises MustSave, and
    ''' the whole record is written once pausing is switched off.
    ''' </summary>
    Private Sub AutoSave()
        'Automatické uložení hodnot nastavení v okamžiku, kdy je k tomu příležitost
        If Not lkPauseAutoSAving Then
            SaveData()
        Else
            lkMustSave = True
        End If
    End Sub
    ''' <summary>
    ''' Uložení nastaveních hodnot aplikace
    ''' </summary>
    Public Sub SaveData()
        'Uloží všechny vlastnosti aplikace
        Dim rec As ADODB.Recordset
        ' Writes go back to the row that LoadData read. That is the id passed to the constructor,
        ' or the id assigned when a new row was created.
        rec = lkMyDtb.GetRecForWrite("SELECT tblApp.* FROM tblApp WHERE (((tblApp.idAppSetting)=" & lkMyLocalSettingId & "));")
        With rec
            If .RecordCount = 0 Then
                ' Answering No leaves the method before any field is written, and nothing is
                ' saved.
                If MsgBox("Chyba ukládání lokálních hodnot nastavení porgramu - nebyl nalezen záznam s vnitřním identifikátorem." & vbCrLf & _
                    "Mají být data uložena s novým identifikátorem?", vbQuestion + vbYesNo, "Uložené nastavení") = vbNo Then .Close() : Exit Sub
                ' Zero marks the row as new, so that after a successful Update the generated
                ' idAppSetting is read back and reported.
                lkMyLocalSettingId = 0
                .AddNew()
            End If

            .Fields("AppName").Value = lkMyAppCaption
            .Fields("Description").Value = lkAppDescription
            .Fields("HomePrisonHouse").Value = lkVezniceId
            .Fields("GlobalUserMustUsePassword").Value = lkGlobalUserMustUsePassword
            .Fields("MinPassLen").Value = lkMinimalPassLen
            .Fields("PassFailAttemp").Value = lkPassFailAttemp
            .Fields("DefaultCountryId").Value = lkCountryId
            .Fields("VisitStartTime").Value = lkVisitStartTime
            .Fields("VisitEndTime").Value = lkVisitEndTime
            .Fields("VisitInterval").Value = lkVisitInterval
            .Fields("VisitMaxCountInInterval").Value = lkVisitMaxCountInInterval
            .Fields("VisitMaxLen").Value = lkVisitMaxVisitLength
            ' Nápověda
            .Fields("TurboHelpActive").Value = lkTurboHelpActiveMode
            .Fields("TurboHelpCreating").Value = lkTurboHelpCreatingMode
            .Fields("TurboHelpLoadControls").Value = lkTurboHelpLoadControls
            .Fields("MaxResultRowsCount").Value = lkMaxResultRowsCount

            ' Only Update is guarded. A failed write is shown to the user, and the recordset is
            ' still closed below.
            On Error Resume Next
            .Update()
            If Err.Number <> 0 Then
                MsgBox("Chyba při ukládání záznamu - " & Err.Description & ".", vbCritical, "Chyba")
            Else
                If lkMyLocalSettingId = 0 Then
                    ' The generated key is available on the recordset once Update has succeeded
                    ' for the added row.
                    lkMyLocalSettingId = .Fields("idAppSetting").Value
                    MsgBox("Nové nastavení má identifikátor " & lkMyLocalSettingId & ".", vbInformation, "Nové nastavení")
                End If
            End If
            .Close()
        End With
        ' MustSave is cleared after every attempt that reaches this point, including one where
        ' Update raised an error. Only answering No to the new-record prompt leaves it as it was.
        lkMustSave = False
    End Sub
    ''' <summary>
    ''' Zjišťuje stav, zda-li jsou tyto data ukládány
    ''' </summary>
    ''' <returns>Vrací hodnotu True/False</returns>
    Public ReadOnly Property MustSave() As Boolean
        Get
            MustSave = lkMustSave
        End Get
    End Property
    ''' <summary>
    ''' Dočasně vypíná automatické ukládání způsobilých změn
    ''' </summary>
    ''' <value>Hodnota rozhodující o vypnutí ukládání změn při změně stavu</value>
    ''' <remarks>Automaticky po vypnutí provádí ukládání změn, které nemohly být uloženy</remarks>
    Public Property PauseAutoSaving() As Boolean
        Get
            PauseAutoSaving = lkPauseAutoSAving
        End Get
        Set(ByVal value As Boolean)
            lkPauseAutoSAving = value
            ' AutoSave runs on both transitions. Setting False writes the record at once, whether
            ' or not anything was pending. Setting True itself raises MustSave.
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Vazba na prostředky pro řízení věznic v programu
    ''' </summary>
    ''' <value>Objekt clsPrisonHouse</value>
    ''' <returns>Objekt clsPrisonHouse</returns>
    Public Property MyPrisonHouse() As clsPrisonHouse
        Get
            ' The prison object is created on first use from the stored id, and AppCaption relies
            ' on this. If loading failed, that id is the initializer value 2.
            If lkMyPrisonHouse Is Nothing Then
                lkMyPrisonHouse = New clsPrisonHouse(lkVezniceId)
            End If
            MyPrisonHouse = lkMyPrisonHouse
        End Get
        Set(ByVal value As clsPrisonHouse)
            ' value must not be Nothing, since its id is read first. The new id is saved before
            ' the cached object is replaced.
            lkVezniceId = value.id
            AutoSave()
            lkMyPrisonHouse = value
        End Set
    End Property
    ''' <summary>
    ''' Název okenní aplikace
    ''' </summary>
    ''' <returns>Text s komplentním názvem programu</returns>
    Public ReadOnly Property AppCaption() As String
        Get
            ' The result has the shape "AppName - Description (prison name)". Reading it may
            ' create the prison object.
            AppCaption = lkMyAppCaption & " - " & lkAppDescription & _
                        " (" & MyPrisonHouse.VezniceNazev & ")"
        End Get
    End Property
    Public Property AppName() As String
        Get
            AppName = lkMyAppCaption
        End Get
        Set(ByVal value As String)
            lkMyAppCaption = value
            AutoSave()
        End Set
    End Property

    Public Property AppDescription() As String
        Get
            AppDescription = lkAppDescription
        End Get
        Set(ByVal value As String)
            lkAppDescription = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Nastavuje aktuální uživatele v aplikaci
    ''' </summary>
    ''' <param name="usr">Objekt, který má být uložen, jako aktuální uživatel</param>
    Public Sub SetAppUser(ByVal usr As clsAppUser)
        lkCurrentUser = usr
    End Sub
    ''' <summary>
    ''' Slouží nastavení stavu, zda-li se v programu má vyžadovat bezpodmínečně 
    ''' zadávat heslo všech normálních uživatelů
    ''' </summary>
    ''' <value>Vstupní hodnota True=Povinně;False=Nepovinně</value>
    Public Property AllUsersMustUsePassword() As Boolean
        Get
            AllUsersMustUsePassword = lkGlobalUserMustUsePassword
        End Get
        Set(ByVal value As Boolean)
            lkGlobalUserMustUsePassword = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Vrací využití aktuálního uživatele
    ''' </summary>
    Public ReadOnly Property CurrentAppUser() As clsAppUser
        Get
            CurrentAppUser = lkCurrentUser
        End Get
    End Property
    Public ReadOnly Property UserIsNotLogged() As Boolean
        Get
            ' True until SetAppUser has been called with a non-Nothing user.
            UserIsNotLogged = lkCurrentUser Is Nothing
        End Get
    End Property

    Public ReadOnly Property MainMenu() As MenuStrip
        Get
            ' Reads the form created by OpenMainForm, so OpenMainForm has to run before this
            ' property is used.
            MainMenu = lkFrmMain.mnuMainMenu
        End Get
    End Property
    Public ReadOnly Property WinUserName() As String
        Get
            Dim fullName As String = My.User.Name
            WinUserName = fullName.Substring(fullName.IndexOf("\") + 1)
        End Get
    End Property
    Public Property MaxPassFailAttemp() As Integer
        Get
            MaxPassFailAttemp = lkPassFailAttemp
        End Get
        Set(ByVal value As Integer)
            ' Negative input is stored as its absolute value, so -3 becomes 3. Math.Abs throws
            ' OverflowException for Integer.MinValue.
            lkPassFailAttemp = Math.Abs(value)
            AutoSave()
        End Set
    End Property
    Public Property DefaultCountry() As clsCountry
        Get
            ' Every read builds a new clsCountry from the stored id. Only assigning a country back
            ' through the setter changes the saved default.
            DefaultCountry = New clsCountry(lkCountryId)
        End Get
        Set(ByVal value As clsCountry)
            ' value must not be Nothing. Only its CountryId is kept.
            lkCountryId = value.CountryId
            AutoSave()
        End Set
    End Property
    Public Property MaxResultCount() As Integer
        Get
            MaxResultCount = lkMaxResultRowsCount
        End Get
        Set(ByVal Value As Integer)
            ' Values are stored as given, with no range check.
            lkMaxResultRowsCount = Value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Otevřít Hlavní obrazovku aplikace
    ''' </summary>
    Public Sub OpenMainForm()
        ' Each call creates and shows another frmMDI instance and replaces the reference used by
        ' MainMenu.
        lkFrmMain = New frmMDI
        lkFrmMain.Show()
    End Sub
    Public ReadOnly Property GetMainForm() As frmMDI
        Get
            ' This returns the instance created by OpenMainForm, or the My.Forms default instance
            ' of frmMDI when none has been opened yet. The status-text and progress properties
            ' below both go through this instance.
            If lkFrmMain IsNot Nothing Then
                GetMainForm = lkFrmMain
            Else
                GetMainForm = My.Forms.frmMDI
            End If
        End Get
    End Property
    ''' <summary>
    ''' Ukončení aplikace
    ''' </summary>
    Public Sub CloseApplication()
        End
    End Sub
    Public Property MainFormStatusTextForHelpMsg() As String
        Get
            MainFormStatusTextForHelpMsg = GetMainForm.tsslHelpMsg.Text
        End Get
        Set(ByVal value As String)
            GetMainForm().tsslHelpMsg.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Vyvolání paletšího stavu v hlavním programu
    ''' </summary>
    ''' <value>0-platný</value>
    Public Property MainFormProgress() As Integer
        Get
            MainFormProgress = GetMainForm.tssProgressBar.Value
        End Get
        Set(ByVal value As Integer)
            With GetMainForm.tssProgressBar
                ' The value is clamped into Minimum..Maximum first. For example, with Maximum 100,
                ' a value of 150 becomes 100.
                If value > .Maximum Then
                    value = .Maximum
                ElseIf value < .Minimum Then
                    value = .Minimum
                End If
                ' Because clamping runs first, 0 hides the bar only when Minimum is at most 0.
                ' Hiding leaves the previous Value in place.
                If value = 0 Then
                    .Visible = False
                Else
                    .Value = value
                    ' In Marquee style the bar animates continuously and does not show Value as a
                    ' fill level.
                    .Style = ProgressBarStyle.Marquee
                    .Visible = True
                End If
            End With
        End Set
    End Property
    Public Function GetVisitDayIdByDate(ByVal DateOfVisitDay As Date) As Integer
        ' Looks up the visit day by its date, formatted through GetSQlDateFormat.
        Dim rec As ADODB.Recordset = lkMyDtb.GetRecForRead("SELECT visit_tblVisitDays.idVisitReal FROM visit_tblVisitDays" & _
            " WHERE (((visit_tblVisitDays.DayOfVisitReal)=" & _
            VISitorApp.MyDtb.GetSQlDateFormat(DateOfVisitDay) & "));")
        With rec
            ' If several rows share the date, the id of the first row the recordset returns is
            ' used.
            If .RecordCount > 0 Then
                Dim idVisit As Integer = Convert.ToInt32(.Fields("idVisitReal").Value)
                .Close()
                Return idVisit
            End If
            .Close()
        End With
        ' 0 means that no visit day is recorded for that date.
        Return 0
    End Function

    Public Function GetNoImage() As clsDtbImage
        Return New clsDtbImage(6)
    End Function

    ''' <summary>
    ''' Vrací nebo nastavuje začátek návštěv pro dnešní den
    ''' </summary>
    ''' <value>Čas začátku návštěv</value>
    ''' <returns>Čas začátku návštěv</returns>
    Public Property VisitStartTime() As Date
        Get
            VisitStartTime = lkVisitStartTime
        End Get
        Set(ByVal value As Date)
            lkVisitStartTime = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Určuje čas konce výdávání návštěv pro dnešní den
    ''' </summary>
    ''' <value>Čas konce výdejů návštěv</value>
    ''' <returns>Čas konce výdávání návštěv</returns>
    Public Property VisitEndTime() As Date
        Get
            VisitEndTime = lkVisitEndTime
        End Get
        Set(ByVal value As Date)
            lkVisitEndTime = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Vrací hodnotu délky časového intervalu pro výdej návštěv
    ''' </summary>
    ''' <value>Počet minut v časovém intervalu, dle kterého probíhají návštěvy</value>
    ''' <returns>Počvet minut v časovém intervalu, dle kterého probíhají návštěvy</returns>
    Public Property VisitInterval() As Integer
        Get
            VisitInterval = lkVisitInterval
        End Get
        Set(ByVal value As Integer)
            lkVisitInterval = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Vrací maximální délku návštěvy v minutách
    ''' </summary>
    ''' <value>Maximální délka delšky návštěvy v minutách</value>
    ''' <returns>Maximální délka delšky návštěvy v minutách</returns>
    Public Property VisitMaxLen() As Integer
        Get
            VisitMaxLen = lkVisitMaxVisitLength
        End Get
        Set(ByVal value As Integer)
            lkVisitMaxVisitLength = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Vrací maximální počet návštěv v 1 intervalu
    ''' </summary>
    ''' <value>Počet návštěv v 1 intervalu</value>
    ''' <returns>Maximální počet návštěv v 1 intervalu</returns>
    Public Property VisitMaxCountInInterval() As Integer
        Get
            VisitMaxCountInInterval = lkVisitMaxCountInInterval
        End Get
        Set(ByVal value As Integer)
            lkVisitMaxCountInInterval = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Nastavení minimální velikosti hesla uživatele
    ''' </summary>
    ''' <value>Velikost minimální délky hesla uživatele aplikace</value>
    ''' <returns>Velikost minimální délky hesla uživatele aplikace</returns>
    Public Property MinimalUserPassWordLenght() As Integer
        Get
            MinimalUserPassWordLenght = lkMinimalPassLen
        End Get
        Set(ByVal value As Integer)
            ' Any integer is stored as given. According to the field's remark, 0 turns off the
            ' length limit.
            lkMinimalPassLen = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Aktivace nápovědy TurboHelp v režmu HELP (běžící režim programu)
    ''' </summary>
    ''' <value>Povolení použití nápovědy TurboHelp v režmu HELP (běžící režim programu)</value>
    ''' <returns>Povolení použití nápovědy TurboHelp v režmu HELP (běžící režim programu)</returns>
    Public Property TurboHelpActive() As Boolean
        Get
            TurboHelpActive = lkTurboHelpActiveMode
        End Get
        Set(ByVal value As Boolean)
            lkTurboHelpActiveMode = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Povolení použití nápovědy TurboHelp v režmu CREATING (při tvorbě obrazovek)
    ''' </summary>
    ''' <value>True/False</value>
    ''' <returns>True/False</returns>
    Public Property TurboHelpCreatingMode() As Boolean
        Get
            TurboHelpCreatingMode = lkTurboHelpCreatingMode
        End Get
        Set(ByVal value As Boolean)
            lkTurboHelpCreatingMode = value
            AutoSave()
        End Set
    End Property
    ''' <summary>
    ''' Načítat znovu texty pro TurboHelp přímo z databáze
    ''' </summary>
    ''' <value>True/False</value>
    ''' <returns>True/False</returns>
    Public Property TurboHelpLoadControls() As Boolean
        Get
            TurboHelpLoadControls = lkTurboHelpLoadControls
        End Get
        Set(ByVal value As Boolean)
            lkTurboHelpLoadControls = value
            AutoSave()
        End Set
    End Property
End Class
