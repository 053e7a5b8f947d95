' Builds three print jobs and shows each in one shared print preview dialog: a paged list of a
' visit day's visits, a single visit permit card, and a room-by-room roster of one prison
' department. Each public Tisk* sub stores its argument in a module field, attaches the matching
' PrintDocument to the preview dialog and shows it. The document's PrintPage handler then reads
' that field, so a handler always draws the object passed by the most recent Tisk* call. Every
' handler first forces 30-unit margins through NastaveniOkraju and computes the printable area
' from DefaultPageSettings. Text is placed through DrawTextInRect and DrawRectWithText, which
' align text inside a rectangle and return that same rectangle, so callers advance their cursor by
' the rectangle they passed in.
Imports System.Drawing.Printing
Module mdlPrint


    Private WithEvents PrintDlg As New PrintDialog
    ''' <summary>
    ''' The single preview window for all three jobs; each Tisk* call replaces its Document and
    ''' reconfigures its form before showing it.
    ''' </summary>
    Private WithEvents PrintPDialog As New PrintPreviewDialog
    ''' <summary>
    ''' One PrintDocument per layout, so each PrintPage handler is wired to exactly one kind of
    ''' printout.
    ''' </summary>
    Private WithEvents PrintDocSkontrace As New PrintDocument
    Private WithEvents PrintDocNavstivenka As New PrintDocument
    Private WithEvents PrintDocSeznamNavstev As New PrintDocument

    ' tak pohrajeme si s planovanými návštěvy dne
    ' připravit pro tisk práv planovaného dne
    Private _NavstevniDen As clsVisitDay
    ' pro tisk skontrace se bude použiíout toto oddělení
    Private _Oddeleni As clsPrisonDepartment
    ' The visit the next page of the visit-day list starts with; each printing starts at 0.
    Private _PrvniNavstevaStranky As Integer

    Private Const ZacatekTiskuZleva As Integer = 20
    Private Const ZacatekTiskuZeZhora As Integer = 50
    ' mezera mezi loznicemi
    Private MezeraMeziLoznicemi As Integer = _constLozniceVelikostPisma

    ' nastavení tisku osoby a čísla loznice

    Private Const _constOsobaNazevFontu As String = "Arial"
    Private Const _constOsobaVelikostPisma As Integer = 8
    ''' <summary>
    ''' Vertical pitch of one occupant row in the roster; DrawLoznice stacks these rows under a
    ''' 20-high room header.
    ''' </summary>
    Private Const _constOsobaVyskaPole As Integer = 15 ' bylo 18 vycházelo se z toho, že byl text velký 10 teď je 8
    Private _OsobaFont As New Drawing.Font(_constOsobaNazevFontu, _constOsobaVelikostPisma)

    Private Const _constLozniceNazevFontu As String = "Arial"
    Private Const _constLozniceVelikostPisma As Integer = 10
    Private Const _constLozniceVyskaPole As Integer = 20
    ''' <summary>
    ''' Bold font for room header bands; an empty room reuses it in italic.
    ''' </summary>
    Private _LozniceFont As New Drawing.Font(_constLozniceNazevFontu, _constLozniceVelikostPisma, FontStyle.Bold)
    ''' <summary>
    ''' Starts at 300, but the roster's PrintPage overwrites it with half the printable width minus
    ''' VnitrniOkraj before any room is drawn.
    ''' </summary>
    Private _LozniceSirka As Integer = 300

    ''' <summary>
    ''' Works out to 10 * 5 = 50, the space the visit list keeps free below a new row for the
    ''' closing rules and the total.
    ''' </summary>
    Private Const _dolnimezeraprosoucet As Integer = _constLozniceVelikostPisma * 5

    ' tisknu návštěvu
    Private _Navsteva As clsVisit

    ''' <summary>
    ''' Inset of the card's header lines from its frame, in page units.
    ''' </summary>
    Private Const sp As Integer = 4
    ''' <summary>
    ''' The permit card is a fixed 599 x 416 frame anchored at the top-left margin, whatever the
    ''' paper size.
    ''' </summary>
    Private Const VyskaNavstivenky As Integer = 416
    Private Const SirkaNavstivenky As Integer = 599
    ''' <summary>
    ''' Inner left margin of the card body; the roster also subtracts it from the column width.
    ''' </summary>
    Private Const VnitrniOkraj As Integer = 40
    ''' <summary>
    ''' Width of the card's body lines: 599 - 2 * 40 = 519, so body text sits 40 units inside both
    ''' sides of the frame.
    ''' </summary>
    Private Const MaxRectW As Integer = 519
    ''' <summary>
    ''' Width of the "Obviněný :" label; the name line and its underline start after it.
    ''' </summary>
    Private Const SirkaPoleObvineny As Integer = 40 + 40

    ''' <summary>
    ''' The field is set before the Nothing check, so a Nothing argument clears the stored day and
    ''' shows nothing.
    ''' </summary>
    Public Sub TiskSeznamuDneNavstev(ByVal NavstevniDen As clsVisitDay)

        _NavstevniDen = NavstevniDen
        If _NavstevniDen Is Nothing Then Exit Sub

        PrintPDialog.Document = PrintDocSeznamNavstev

        ' FindForm returns the dialog's own form, which is maximized, shown in the taskbar and
        ' titled with the day name; Zoom 1 shows the page at full size.
        PrintPDialog.PrintPreviewControl.FindForm().WindowState = FormWindowState.Maximized
        PrintPDialog.PrintPreviewControl.FindForm().ShowInTaskbar = True
        PrintPDialog.PrintPreviewControl.FindForm.Text = "Seznam návštěvního dne " & _NavstevniDen.VisitDayName
        PrintPDialog.PrintPreviewControl.Zoom = 1
        ' Showing the preview renders the document, which raises BeginPrint and then PrintPage
        ' once per page.
        PrintPDialog.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resets the page cursor on every render, so both the preview and a print started from it
    ''' begin at the first visit instead of where the previous run stopped.
    ''' </summary>
    Private Sub PrintDocSeznamNavstev_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocSeznamNavstev.BeginPrint
        _PrvniNavstevaStranky = 0
    End Sub

    ''' <summary>
    ''' Each page repeats the title block, the double rule and the column header, then prints visits
    ''' from _PrvniNavstevaStranky until space runs out. The closing rules and total are reached
    ''' only when the loop finishes, so they appear on the last page only.
    ''' </summary>
    Private Sub PrintDocSeznamNavstev_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocSeznamNavstev.PrintPage
        Dim SirkaVyplnePodkladu As Integer = 0

        Dim Zahlavi() As String = {"Ev. číslo", "Jméno a příjmení", "Umístění", "Začátek", "Konec", "Délka", "Poznámka"}
        ' Relative column weights summing to 11, in the same order as Zahlavi; each unit gets
        ' SirkaVyplnePodkladu \ 11. On a paper 827 wide: 827 - 60 = 767, minus 20 = 747, unit 67,
        ' so the name column is 201 wide.
        Dim SirkyBunekZahlavi() As Integer = {1, 3, 2, 1, 1, 1, 2}
        Dim y As Integer
        Dim PocetBunek As Integer = SirkyBunekZahlavi.Length
        Dim SoucetBunek As Integer = -1
        Dim SirkaBunky As Integer = 0
        ' rozměry papíru a okrajů
        Dim OkrajVlevo, OkrajVpravo, OkrajNahore, OkrajDole As Integer
        Dim SirkaVytiskovyobsazristKolem, VyskaVytiskovyobsazritKolem As Integer

        Dim Xpodkladu, Ypodkladu As Integer
        Dim Fnej, FStredniTucne, FMalyTucne, FmalyObycejne As Drawing.Font
        Fnej = New Drawing.Font("Arial", 14, FontStyle.Bold)
        FStredniTucne = New Drawing.Font("Arial", 12, FontStyle.Bold)
        FMalyTucne = New Drawing.Font("Arial", 9, FontStyle.Bold)
        FmalyObycejne = New Drawing.Font("Arial", 9, FontStyle.Regular)
        Dim TextBuney As String
        Dim RadaJmenaOdsudnych As Integer
        Dim NavstevaNavstevy As clsVisit
        Dim tmpDate As Date
        Dim MnozstviTextB As String

        ' Margins are forced to 30 on the document's default settings before they are read, so the
        ' layout does not depend on an earlier page setup.
        NastaveniOkraju(PrintDocSeznamNavstev)
        With PrintDocSeznamNavstev.DefaultPageSettings.Margins
            OkrajVlevo = .Left
            OkrajNahore = .Top
            OkrajVpravo = .Right
            OkrajDole = .Bottom
        End With

        With PrintDocSeznamNavstev.DefaultPageSettings.PaperSize
            ' Printable width and height are the paper size minus both margins, in the paper's
            ' hundredths of an inch.
            SirkaVytiskovyobsazristKolem = .Width - (OkrajVlevo + OkrajVpravo)
            VyskaVytiskovyobsazritKolem = .Height - (OkrajNahore + OkrajDole)
        End With

        Xpodkladu = OkrajVlevo
        Ypodkladu = OkrajNahore

        Dim VysSjmen As Integer

        Dim Vys As Integer = Ypodkladu

        ' DrawTextInRect returns the rectangle it was given, so this height is always 30, whatever
        ' the text's measured height.
        VysSjmen = DrawTextInRect(e.Graphics, "Seznam návštěv", Fnej, New Rectangle(Xpodkladu, Ypodkladu, SirkaVytiskovyobsazristKolem, 30), ContentAlignment.MiddleCenter).Height
        Ypodkladu = Vys + VysSjmen

        Ypodkladu += 20 ' nastavíme se na začátek pod mezeru
        Dim yyy As Integer
        yyy = Ypodkladu
        VysSjmen = DrawTextInRect(e.Graphics, _NavstevniDen.VisitDayName & " na den " & _NavstevniDen.VisitDayDate.ToString("d.M.yyyy"), FStredniTucne, New Rectangle(Xpodkladu, Ypodkladu, SirkaVytiskovyobsazristKolem, 20), ContentAlignment.MiddleCenter).Height
        Ypodkladu = yyy + VysSjmen
        Ypodkladu += 20 ' nastavíme se na začátek pod mezera
        ' Drawn at the same Y as the day master's line below it, right-aligned, so the visit type
        ' and the master share one line.
        DrawTextInRect(e.Graphics, "Typ návštěv: " & _NavstevniDen.VisitDayVisitsInterval.VisitDayIntervaName, FMalyTucne, New Rectangle(Xpodkladu, Ypodkladu, SirkaVytiskovyobsazristKolem, 20), ContentAlignment.MiddleRight)

        yyy = Ypodkladu
        VysSjmen = DrawTextInRect(e.Graphics, "Vedoucí dne : " & _NavstevniDen.VisitDayMaster.EmployeeFullName, FMalyTucne, New Rectangle(Xpodkladu, Ypodkladu, SirkaVytiskovyobsazristKolem, 20), ContentAlignment.MiddleLeft).Height
        Ypodkladu = yyy + VysSjmen
        Ypodkladu += _constLozniceVelikostPisma ' nastavíme se na začátek pod mezera

        ' čáry nad hlavičkou

        SirkaVyplnePodkladu = SirkaVytiskovyobsazristKolem - 2 * _constLozniceVelikostPisma

        ' The table and its rules are inset 10 from the left margin and are 20 narrower than the
        ' printable width.
        Xpodkladu = OkrajVlevo + _constLozniceVelikostPisma


        ' Upper double rule: the full-width line first, then 5 lower a line shortened by 10 at
        ' each end.
        e.Graphics.DrawLine(New Drawing.Pen(Brushes.Black, 1), Xpodkladu + 0 * _constLozniceVelikostPisma, Ypodkladu, Xpodkladu + SirkaVyplnePodkladu - _constLozniceVelikostPisma, Ypodkladu)

        Ypodkladu = Ypodkladu + 5 ' posuneme se na vyšší
        e.Graphics.DrawLine(New Drawing.Pen(Brushes.Black, 1), Xpodkladu + 1 * _constLozniceVelikostPisma, Ypodkladu, Xpodkladu + SirkaVyplnePodkladu - _constLozniceVelikostPisma - _constLozniceVelikostPisma, Ypodkladu)

        Ypodkladu = Ypodkladu + _constLozniceVelikostPisma

        ' nejdříve spočtu real velikost délek buněk
        SoucetBunek = 0
        ' Sums the weights to get the number of width units the table is split into.
        For y = 0 To SirkyBunekZahlavi.GetUpperBound(0)
            SoucetBunek += SirkyBunekZahlavi(y)
        Next
        ' nyní zjistím velikost 1 buňky
        SirkaBunky = SirkaVyplnePodkladu \ SoucetBunek

        For y = 0 To SirkyBunekZahlavi.GetUpperBound(0)
            ' Each header cell is framed because DrawRectWithText draws its border by default;
            ' adding the returned Width moves X by exactly that column's width.
            Xpodkladu = Xpodkladu + DrawRectWithText(e.Graphics, Zahlavi(y), FMalyTucne, New Rectangle(Xpodkladu, Ypodkladu, SirkyBunekZahlavi(y) * SirkaBunky, 20), ContentAlignment.MiddleCenter).Width
        Next
        Xpodkladu = OkrajVlevo + _constLozniceVelikostPisma
        Ypodkladu = Ypodkladu + 20


        ' An empty day prints a single unframed message instead of rows.
        If _NavstevniDen.AllVisits.Count > 0 Then
            TextBuney = ""
            ' Resumes at the first visit not printed on an earlier page.
            For RadaJmenaOdsudnych = _PrvniNavstevaStranky To _NavstevniDen.AllVisits.Count - 1
                ' One 20-high row per visit. A row that would leave no room below it for the
                ' closing rules and the total (65 high) starts the next page, under the same header.
                If Ypodkladu + 20 + _dolnimezeraprosoucet + 20 > OkrajNahore + VyskaVytiskovyobsazritKolem Then
                    ' The next page starts with this visit; HasMorePages makes the framework raise
                    ' PrintPage again, and Exit Sub skips the closing section on this page.
                    _PrvniNavstevaStranky = RadaJmenaOdsudnych
                    e.HasMorePages = True
                    Exit Sub
                End If
                ' AllVisits holds untyped items; each is cast to clsVisit.
                NavstevaNavstevy = CType(_NavstevniDen.AllVisits(RadaJmenaOdsudnych), clsVisit)
                For y = 0 To SirkyBunekZahlavi.GetUpperBound(0)
                    ' The column index picks the field, so the cases must stay in the same order
                    ' as Zahlavi and SirkyBunekZahlavi.
                    Select Case y
                        Case 0
                            TextBuney = NavstevaNavstevy.VisitToPrison.VISkod
                        Case 1
                            TextBuney = NavstevaNavstevy.VisitToPrison.PrisonName
                        Case 2
                            TextBuney = NavstevaNavstevy.VisitToPrison.CurrentRoom.DepartmentAndRoomName
                        Case 3
                            tmpDate = NavstevaNavstevy.VisitStartTime
                            ' "H:mm" is a 24-hour time without a leading zero on the hour, e.g.
                            ' 9:05 or 14:30.
                            TextBuney = tmpDate.ToString("H:mm")
                        Case 4
                            tmpDate = NavstevaNavstevy.VisitEndTime
                            TextBuney = tmpDate.ToString("H:mm")
                        Case 5
                            TextBuney = NavstevaNavstevy.VisitLength & " min"
                        Case 6
                            ' The note column combines the package flag and the B custody flag:
                            ' "Balík", "B", "Balík, B" or empty.
                            TextBuney = IIf(NavstevaNavstevy.VisitBox, "Balík", "")
                            MnozstviTextB = IIf(NavstevaNavstevy.VisitToPrison.PrisonType.ForTypeVazba.VazbaB, "B", "")
                            If MnozstviTextB.Length > 0 Then
                                If TextBuney.Length > 0 Then
                                    TextBuney += ", " & MnozstviTextB
                                Else
                                    TextBuney = MnozstviTextB
                                End If
                            End If
                    End Select
                    ' Cells use the regular font, with the same framed cells and widths as the
                    ' header row.
                    Xpodkladu = Xpodkladu + DrawRectWithText(e.Graphics, TextBuney, FmalyObycejne, New Rectangle(Xpodkladu, Ypodkladu, SirkyBunekZahlavi(y) * SirkaBunky, 20), ContentAlignment.MiddleCenter).Width
                Next
                Ypodkladu += 20
                ' X returns to the table's left edge for the next row.
                Xpodkladu = OkrajVlevo + _constLozniceVelikostPisma
            Next
        Else
            Ypodkladu = Ypodkladu + 20
            ' The False, False arguments draw the text without simulating and without a frame.
            VysSjmen = DrawRectWithText(e.Graphics, "Nejsou naplánovány žádné návštěvy", FmalyObycejne, New Rectangle(Xpodkladu, Ypodkladu, SirkaVyplnePodkladu, 20), ContentAlignment.MiddleCenter, False, False).Height
            Ypodkladu = Ypodkladu + VysSjmen
            Ypodkladu += _constLozniceVelikostPisma ' nastavíme se na začátek pod mezera

        End If

        ' čáry pod mezerou
        Ypodkladu += _constLozniceVelikostPisma

        e.Graphics.DrawLine(New Drawing.Pen(Brushes.Black, 1), Xpodkladu + 1 * _constLozniceVelikostPisma, Ypodkladu, Xpodkladu + SirkaVyplnePodkladu - _constLozniceVelikostPisma - _constLozniceVelikostPisma, Ypodkladu)
        Ypodkladu = Ypodkladu + 5 ' posuneme se na vyšší
        e.Graphics.DrawLine(New Drawing.Pen(Brushes.Black, 1), Xpodkladu + 0 * _constLozniceVelikostPisma, Ypodkladu, Xpodkladu + SirkaVyplnePodkladu - _constLozniceVelikostPisma, Ypodkladu)
        Ypodkladu = Ypodkladu + _constLozniceVelikostPisma

        Ypodkladu = Ypodkladu + 20
        Xpodkladu = OkrajVlevo + _constLozniceVelikostPisma
        yyy = Ypodkladu
        ' Counts every visit of the day, not just this page's; with 3 visits the line reads
        ' "Celkem naplánovány 3 návštěvy".
        VysSjmen = DrawRectWithText(e.Graphics, "Celkem naplánován" & GetSlovoPocetNavstev(_NavstevniDen.AllVisits.Count), FMalyTucne, New Rectangle(Xpodkladu, Ypodkladu, SirkaVyplnePodkladu, 20), ContentAlignment.MiddleCenter, False, False).Height
        Ypodkladu = yyy + VysSjmen

    End Sub

    ''' <summary>
    ''' Builds the Czech count phrase: the verb ending that completes "naplánován", a space, the
    ''' count, a space, and the noun. 1 gives "a 1 návštěva", 2 to 4 give "y 3 návštěvy", 0 and 5 or
    ''' more give "o 7 návštěv". Negative counts fall into Case Else.
    ''' </summary>
    Private Function GetSlovoPocetNavstev(ByVal pocet As Integer) As String
        Dim SlovoNavsteva As String
        Dim Slovovko As String
        Select Case pocet
            Case 0
                SlovoNavsteva = "návštěv"
                Slovovko = "o"
            Case 1
                SlovoNavsteva = "návštěva"
                Slovovko = "a"
            Case 2, 3, 4
                SlovoNavsteva = "návštěvy"
                Slovovko = "y"
            Case Else
                SlovoNavsteva = "návštěv"
                Slovovko = "o"
        End Select
        Return Slovovko & " " & pocet & " " & SlovoNavsteva
    End Function

    ''' <summary>
    ''' Same flow as the visit list: store the visit, leave on Nothing, attach the permit document
    ''' and show the preview titled with the prisoner's name.
    ''' </summary>
    Public Sub TiskNavstivenky(ByVal Navsteva As clsVisit)

        _Navsteva = Navsteva
        If _Navsteva Is Nothing Then Exit Sub

        PrintPDialog.Document = PrintDocNavstivenka

        PrintPDialog.PrintPreviewControl.FindForm().WindowState = FormWindowState.Maximized
        PrintPDialog.PrintPreviewControl.FindForm().ShowInTaskbar = True
        PrintPDialog.PrintPreviewControl.FindForm.Text = "Povolenka k návštěvě " & _Navsteva.VisitToPrison.PrisonName
        PrintPDialog.PrintPreviewControl.Zoom = 1
        PrintPDialog.ShowDialog()

    End Sub

    ''' <summary>
    ''' Draws one page without setting HasMorePages: a framed card with the prison's address block
    ''' at the left and a note at the right. ForTypeVazba.Vazba then chooses the custody notice
    ''' layout or the permit layout.
    ''' </summary>
    Private Sub PrintDocNavstivenka_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocNavstivenka.PrintPage
        ' rozměry papíru a okrajů
        Dim OkrajVlevo, OkrajVpravo, OkrajNahore, OkrajDole As Integer
        Dim SirkaVytiskovyobsazristKolem, VyskaVytiskovyobsazritKolem As Integer

        Dim RectPodklad As Rectangle
        Dim x, y As Integer
        Dim RectVazba As Rectangle
        Dim VystupniPole() As String
        Dim i As Integer
        Dim xxx As clsPerson
        Dim FMalyNormal, FMalyTucne, FVelmiMaly, FVelmiTucne As Drawing.Font

        NastaveniOkraju(PrintDocNavstivenka)

        With PrintDocNavstivenka.DefaultPageSettings.Margins
            OkrajVlevo = .Left
            OkrajNahore = .Top
            OkrajVpravo = .Right
            OkrajDole = .Bottom
        End With

        With PrintDocNavstivenka.DefaultPageSettings.PaperSize
            SirkaVytiskovyobsazristKolem = .Width - (OkrajVlevo + OkrajVpravo)
            VyskaVytiskovyobsazritKolem = .Height - (OkrajNahore + OkrajDole)
        End With

        ' The frame uses the fixed card size, not the printable area.
        RectPodklad = New Rectangle(OkrajVlevo, OkrajNahore, SirkaNavstivenky, VyskaNavstivenky)

        ' vykreslím pdklad
        e.Graphics.DrawRectangle(Pens.Black, RectPodklad)

        FMalyNormal = New Drawing.Font("Arial", 8)
        FMalyTucne = New Drawing.Font("Arial", 11, FontStyle.Bold)
        FVelmiTucne = New Drawing.Font("Arial", 9, FontStyle.Bold)
        FVelmiMaly = New Drawing.Font("Arial", 5)


        ' Header lines start 4 inside the frame's top-left corner.
        y = OkrajNahore + sp
        x = OkrajVlevo + sp

        RectPodklad = New Rectangle(x, y, MaxRectW, 8)


        DrawTextInRect(e.Graphics, "Česká republika", FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)
        y += 16
        DrawTextInRect(e.Graphics, "Vězeňská služba ČR", FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)
        y += 16
        DrawTextInRect(e.Graphics, VISitorApp.MyPrisonHouse.VezniceNazev, FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)
        y += 16
        DrawTextInRect(e.Graphics, VISitorApp.MyPrisonHouse.PrisonHouseAdres.AdressStreet.StreetName, FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)
        y += 16
        DrawTextInRect(e.Graphics, VISitorApp.MyPrisonHouse.PrisonHouseAdres.AdressPSC, FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)

        y = OkrajNahore + sp
        ' The right column starts 40 + 259 past the left margin and is right-aligned in a width of
        ' 259. With margin 30 the text ends at 588, 41 inside the frame edge at 629.
        x = OkrajVlevo + VnitrniOkraj + (MaxRectW \ 2)
        DrawTextInRect(e.Graphics, "Toto potvrzení", FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopRight)
        y += 20
        DrawTextInRect(e.Graphics, "s OP vezněte se sebou", FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopRight)

        ' Custody layout: y is set from fixed offsets below the top margin rather than advanced,
        ' so each line sits at an absolute spot on the card.
        If _Navsteva.VisitToPrison.PrisonType.ForTypeVazba.Vazba Then
            y = OkrajNahore + 40 + 8
            x = OkrajVlevo + VnitrniOkraj
            RectVazba = New Rectangle(x, y, x + MaxRectW, y + 100)
            ' VazbaB only changes the paragraph reference in the heading.
            If _Navsteva.VisitToPrison.PrisonType.ForTypeVazba.VazbaB Then
                DrawTextInRect(e.Graphics, "Vyrozumění o návštěvě § 67 b", FMalyTucne, GetRect(x, y, MaxRectW, 100), ContentAlignment.TopCenter)
            Else
                DrawTextInRect(e.Graphics, "Vyrozumění o návštěvě § 67 a,c", FMalyTucne, GetRect(x, y, MaxRectW, 100), ContentAlignment.TopCenter)
            End If

            y = OkrajNahore + 100

            DrawTextInRect(e.Graphics, "Obviněný :", FMalyNormal, GetRect(x, y, SirkaPoleObvineny, 28), ContentAlignment.TopRight)
            x += SirkaPoleObvineny
            ' A known birth date prints as d.M.yyyy, an unknown one as a placeholder. With top
            ' alignment only the rectangle's width matters, so the small height of 7 does not cut
            ' the text.
            DrawTextInRect(e.Graphics, _Navsteva.VisitToPrison.PrisonName & " (nar. " & IIf(_Navsteva.VisitToPrison.PersonOfPrison.BirthDateIsNotKnow, "?.??.????", _Navsteva.VisitToPrison.PersonOfPrison.BirthDate.ToString("d.M.yyyy")) & ", cela " & _Navsteva.VisitToPrison.CurrentRoom.DepartmentAndRoomName & ")", FVelmiTucne, GetRect(x, y, 422 + 17, 7), ContentAlignment.TopCenter)
            y = OkrajNahore + 120
            ' The underline starts after the label and is shortened by the label width, so it ends
            ' at the same right edge as full-width lines.
            e.Graphics.DrawLine(Pens.Gray, x, y, x + MaxRectW - SirkaPoleObvineny, y)

            y += 4
            DrawTextInRect(e.Graphics, "(jméno, příjmení a datum narození)", FMalyNormal, GetRect(x, y, 422 + 17, 3), ContentAlignment.TopCenter)

            y = OkrajNahore + 152
            x = OkrajVlevo + VnitrniOkraj
            ' The visit day's date plus the visit's start time.
            DrawTextInRect(e.Graphics, "Má na den " & _Navsteva.VisitDayOfVisit.VisitDayDate.ToString("d.M.yyyy") & " v " & _Navsteva.VisitStartTime.ToString("H:mm") & " hod.", FVelmiTucne, GetRect(x, y, MaxRectW, 20), ContentAlignment.TopLeft)

            y = OkrajNahore + 184
            DrawTextInRect(e.Graphics, "povolenou návštevu na dobu " & _Navsteva.VisitLength & " minut. Návštěvy se mohou zúčastnit nejvíce 4 osoby, včetně dětí.", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)
            y = OkrajNahore + 200
            ' The package sentence is inserted only when VisitBox is set.
            DrawTextInRect(e.Graphics, "Při návštěvě je možno obviněnému předat čisté prádlo" & IIf(_Navsteva.VisitBox, " nebo balíček do hmotnosti 5 kg. Tento musí být řádně zabalen a doložen platnou povolenkou pro příjem balíčku obviněným", "") & ". Jiné věci nebudou předány.", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)

            y = OkrajNahore + 260
            DrawTextInRect(e.Graphics, "       Z organizačních důvodů žádáme o dodržení stanoveného dne a hodiny. Termíny návštěvy jsou", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)
            y += 16
            DrawTextInRect(e.Graphics, "přesně vymezeny a navazují na sebe. Na návštěvu jste povinni se dostavit nejpozději 15 min. před", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)
            y += 16
            DrawTextInRect(e.Graphics, "stanoveným termínem. Pokud se dostavíte později, vlastní vinnou si návštěvu zkrátíte.", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)


            y = OkrajNahore + 348
            ' The date of printing, not of the visit.
            DrawTextInRect(e.Graphics, "Ve Jaldadex, dne " & Now.ToString("d.M.yyyy"), FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)
            x += MaxRectW \ 2
            RectVazba = New Rectangle(x, y, x + MaxRectW \ 2, y + 8)
            ' The signer is the employee who saved the visit, centered in the right half above "za
            ' VS ČR".
            DrawTextInRect(e.Graphics, _Navsteva.VisitSavedBy.Employee.EmployeeFullName, FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopCenter)
            y += 12
            RectVazba = New Rectangle(x, y, x + MaxRectW \ 2, y + 8)
            DrawTextInRect(e.Graphics, "za VS ČR", FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopCenter)
        Else
            ' Permit layout: unlike the custody layout, y is advanced step by step from the title.
            y = OkrajNahore + 64
            x = OkrajVlevo + VnitrniOkraj
            DrawTextInRect(e.Graphics, "POVOLENKA K NÁVŠTĚVĚ", FVelmiTucne, GetRect(x, y, MaxRectW, 20), ContentAlignment.TopCenter)
            y += 44
            DrawTextInRect(e.Graphics, "Povoluji návštěvu u odsouzeného :", FMalyNormal, GetRect(x, y, MaxRectW \ 2, 20), ContentAlignment.TopCenter)
            y += 24
            ' Same birth date placeholder as the custody layout.
            DrawTextInRect(e.Graphics, _Navsteva.VisitToPrison.PrisonName & "( nar. " & IIf(_Navsteva.VisitToPrison.PersonOfPrison.BirthDateIsNotKnow, "?.??.????", _Navsteva.VisitToPrison.PersonOfPrison.BirthDate.ToString("d.M.yyyy")) & ")", FVelmiTucne, GetRect(x, y, (MaxRectW), 20), ContentAlignment.TopCenter)
            y += 20
            e.Graphics.DrawLine(Pens.Gray, x, y, x + MaxRectW, y)
            y += 4

            DrawTextInRect(e.Graphics, "(jméno, příjmení a datum narození)", FMalyNormal, GetRect(x, y, (MaxRectW), 12), ContentAlignment.TopCenter)
            y += 24
            DrawTextInRect(e.Graphics, "Na den " & _Navsteva.VisitDayOfVisit.VisitDayDate.ToString("d.M.yyyy") & " od " & _Navsteva.VisitStartTime.ToString("H:mm") & " hod. do " & _Navsteva.VisitEndTime.ToString("H:mm") & " hod.", FVelmiTucne, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)
            y += 32
            DrawTextInRect(e.Graphics, "Návštěva se povoluje příbuzným :", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)

            ' Two output lines for the invited relatives; the names are packed two per line.
            VystupniPole = New String() {"", ""}
            If _Navsteva.VisitInvitations.CountOfInvitations > 0 Then
                For i = 0 To _Navsteva.VisitInvitations.CountOfInvitations - 1
                    ' Each invitation is indexed with the prisoner's person and yields a clsPerson
                    ' whose tmpFullName is printed.
                    xxx = _Navsteva.VisitInvitations(i)(_Navsteva.VisitToPrison.PersonOfPrison)
                    ' i \ 2 picks the line and odd indexes get a comma first: four invitations
                    ' give "A, B" on the first line and "C, D" on the second.
                    VystupniPole(i \ 2) = VystupniPole(i \ 2) & IIf(i Mod 2 = 1, ", ", "") & xxx.tmpFullName
                Next
            End If
            y += 28
            DrawTextInRect(e.Graphics, VystupniPole(0), FVelmiTucne, GetRect(x, y, MaxRectW, 20), ContentAlignment.TopLeft)
            y += 16
            e.Graphics.DrawLine(Pens.Gray, x, y, x + MaxRectW, y)

            y += 12
            DrawTextInRect(e.Graphics, VystupniPole(1), FVelmiTucne, GetRect(x, y, MaxRectW, 20), ContentAlignment.TopLeft)
            y += 20
            e.Graphics.DrawLine(Pens.Gray, x, y, x + MaxRectW, y)
            y += 16
            DrawTextInRect(e.Graphics, "Poznamka :", FMalyNormal, GetRect(x, y, MaxRectW, 12), ContentAlignment.TopLeft)
            ' The package line states only whether a package is allowed: "je" or "není".
            DrawTextInRect(e.Graphics, "Balíček " & IIf(_Navsteva.VisitBox, "je", "není") & " povolen", FVelmiTucne, GetRect(x * 2, y, MaxRectW \ 2, 20), ContentAlignment.TopLeft)


            y += 36
            ' Place and print date on the left, with the saving employee's name centered in the
            ' right half of the same line.
            DrawTextInRect(e.Graphics, "Ve Jaldadex, dne " & Now.ToString("d.M.yyyy"), FMalyNormal, GetRect(x, y, MaxRectW \ 2, 12), ContentAlignment.TopLeft)
            DrawTextInRect(e.Graphics, _Navsteva.VisitSavedBy.Employee.EmployeeFullName, FMalyNormal, GetRect(x + (MaxRectW \ 2), y, MaxRectW \ 2, 12), ContentAlignment.TopCenter)
            y += 24
            DrawTextInRect(e.Graphics, "za VSČR", FMalyNormal, GetRect(x + MaxRectW \ 2, y, MaxRectW \ 2, 12), ContentAlignment.TopCenter)
        End If

    End Sub

    Private Sub Printing()

    End Sub


    ' vrátí obdélník ohraničující objekt na daných souřadnicích
    ' parametry
    ' X           - levý okraj obdélníku
    ' Y           - horní okraj obdélníku
    ' W           - šířka obdélníku
    ' H           - výška obdélníkku
    ' Poznámky 
    ' vrací objekt System.Drawing.Rectangle
    ' vztahuje se na: VisitorApp
    Private Function GetRect(ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer) As Rectangle
        ' definuji obdélník v prostorách
        GetRect = New Rectangle(X, Y, W, H)
    End Function

    ''' <summary>
    ''' Same pattern as the other entry points: store the department, leave on Nothing, attach the
    ''' roster document, title the preview with the department name and show it.
    ''' </summary>
    Public Sub TiskSkontrace(ByVal Odd As clsPrisonDepartment)
        _Oddeleni = Odd
        If _Oddeleni Is Nothing Then Exit Sub
        PrintPDialog.Document = PrintDocSkontrace

        PrintPDialog.PrintPreviewControl.FindForm().WindowState = FormWindowState.Maximized
        PrintPDialog.PrintPreviewControl.FindForm().ShowInTaskbar = True

        PrintPDialog.PrintPreviewControl.FindForm.Text = "Skontrace oddělení " & _Oddeleni.PrisonDepartmentName
        PrintPDialog.PrintPreviewControl.Zoom = 1
        PrintPDialog.ShowDialog()

    End Sub

    Private Sub NastaveniOkraju(ByVal Stranka As PrintDocument)
        ' Sets all four margins to 30 hundredths of an inch; each PrintPage handler calls this
        ' before reading the margins.
        With Stranka.DefaultPageSettings.Margins()
            ' for A4
            .Left = 30
            .Top = 30
            .Right = 30
            .Bottom = 30
        End With
    End Sub
    ' vykresli  obdélník s informacemi o lůžkách a vrati jej

    Private Function DrawLoznice(ByVal gr As Graphics, ByVal Room As clsPrisonRoom, ByVal LHB As Point, Optional ByVal Simulace As Boolean = False) As Rectangle

        ' A room block has three columns: a fixed 70 for the code, a fixed 80 for the birth date,
        ' and the rest of _LozniceSirka for the name.
        Dim XSirkaSloupce, WSirkaSveds, WsirkaSloupce As Integer
        Dim RRoomPolicensts As clsPrison
        Dim Y As Integer
        Dim i As Integer
        Dim RectTmp As Rectangle

        ' A Nothing room draws nothing and returns an empty Rectangle.
        If Room Is Nothing Then Exit Function

        ' On a paper 827 wide, _LozniceSirka = 767 \ 2 - 40 = 343, so the name column is 343 - 150
        ' = 193.
        XSirkaSloupce = 70
        WSirkaSveds = 40 + 40
        WsirkaSloupce = _LozniceSirka - (XSirkaSloupce + WSirkaSveds)

        ' With Simulace nothing is drawn, but the size below is still returned, which lets the
        ' caller test whether the block fits before drawing it.
        If Not Simulace Then


            If Room.CountOfPrisons > 0 Then

                ' Occupant rows start 20 below the block's top and are 15 apart: the third
                ' occupant (i = 2) sits at LHB.Y + 50.
                For i = 0 To Room.CountOfPrisons - 1 ' Každá loznice bude očíslována
                    RRoomPolicensts = Room.PrisonOnRoom(i)
                    Y = LHB.Y + 20 + i * _constOsobaVyskaPole
                    'TISK     1
                    RectTmp = New Rectangle(LHB.X, Y, XSirkaSloupce, _constOsobaVyskaPole) ' souřadnice pole
                    ' All three cells of a row are framed; the code and date are centered and the
                    ' name is left-aligned.
                    DrawRectWithText(gr, RRoomPolicensts.VISkod, _OsobaFont, RectTmp, , , True)
                    ' The name cell is left-aligned, and the name text gets three leading spaces
                    ' so it does not touch the cell border.
                    RectTmp = New Rectangle(LHB.X + XSirkaSloupce, Y, WsirkaSloupce, _constOsobaVyskaPole) ' souřadnice pole
                    'TISK     2
                    DrawRectWithText(gr, Space(3) & RRoomPolicensts.PrisonName, _OsobaFont, RectTmp, ContentAlignment.MiddleLeft, , True)
                    ' The date column takes the remaining 80 at the right edge of the block.
                    RectTmp = New Rectangle(LHB.X + XSirkaSloupce + WsirkaSloupce, Y, WSirkaSveds, _constOsobaVyskaPole) ' souřadnice pole
                    'TISK     3
                    DrawRectWithText(gr, RRoomPolicensts.PersonOfPrison.BirthDate.ToString("d.M.yyyy"), _OsobaFont, RectTmp, , , True)

                Next
            End If
            ' The header band is filled gray and drawn over the block's top 20 units.
            RectTmp = New Rectangle(LHB.X, LHB.Y, _LozniceSirka, 20) ' souřadnice pole
            gr.FillRectangle(Brushes.LightGray, RectTmp)
            'TISK     4
            If Room.CountOfPrisons = 0 Then
                ' An empty room gets an italic header ending in "není obsazena"; otherwise it
                ' shows the room type and name.
                DrawRectWithText(gr, Room.RoomsType.PrisonRoomsTypeName & " " & Room.RoomName & " není obsazena", New Font(_LozniceFont, FontStyle.Italic), RectTmp, ContentAlignment.MiddleLeft, , True)
            Else
                DrawRectWithText(gr, Room.RoomsType.PrisonRoomsTypeName & " " & Room.RoomName, _LozniceFont, RectTmp, ContentAlignment.MiddleLeft, , True)
            End If

            'doplním počet osob na bloku
            RectTmp = New Rectangle(LHB.X + _LozniceSirka - (3 * WSirkaSveds \ 4), LHB.Y, WSirkaSveds \ 2, 20) ' souřadnice pole
            ' A white box for the occupant count: it starts 60 (3 * 80 \ 4) from the block's right
            ' edge and is 40 wide. The count is passed as text and drawn framed.
            gr.FillRectangle(Brushes.White, RectTmp)
            'TISK    5
            DrawRectWithText(gr, Room.CountOfPrisons, _LozniceFont, RectTmp, , , True)
        End If
        ' Height is 20 plus 15 per occupant, e.g. 3 occupants give 65 and an empty room gives 20.
        DrawLoznice = New Rectangle(LHB.X, LHB.Y, _LozniceSirka, 20 + _constOsobaVyskaPole * Room.CountOfPrisons)

    End Function


    ''' <summary>
    ''' Lays out rooms in up to two columns on one page. Each room is first measured with a
    ''' simulated draw; if its bottom stays above the reserved 50-high band at the page bottom it is
    ''' drawn, otherwise layout moves to the second column. Needing a third column shows a message
    ''' and stops.
    ''' </summary>
    Private Sub PrintDocSkontrace_PrintPage(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocSkontrace.PrintPage


        Dim PrintDocSkontraceCollection As ArrayList
        ' rozměry papíru a okrajů
        Dim OkrajVlevo, OkrajVpravo, OkrajNahore, OkrajDole As Integer
        Dim SirkaVytiskovyobsazristKolem, VyskaVytiskovyobsazritKolem As Integer
        Dim PoziceVytiskovehoObsahu As Rectangle
        Dim FVelkynadpis As Drawing.Font
        Dim Pozice As Drawing.Point
        Dim i As Integer
        Dim LoznicePole As clsPrisonRoom
        Dim PoziceLoznice As Rectangle
        Dim NarizeniSloupce As Byte


        NastaveniOkraju(PrintDocSkontrace)
        With PrintDocSkontrace.DefaultPageSettings.Margins
            OkrajVlevo = .Left
            OkrajNahore = .Top
            OkrajVpravo = .Right
            OkrajDole = .Bottom
        End With

        With PrintDocSkontrace.DefaultPageSettings.PaperSize
            SirkaVytiskovyobsazristKolem = .Width - (OkrajVlevo + OkrajVpravo)
            VyskaVytiskovyobsazritKolem = .Height - (OkrajNahore + OkrajDole)
        End With

        PoziceVytiskovehoObsahu = New Rectangle(OkrajVlevo, OkrajNahore, SirkaVytiskovyobsazristKolem, VyskaVytiskovyobsazritKolem)

        ' Sets the shared block width that DrawLoznice uses, before any room is measured.
        _LozniceSirka = SirkaVytiskovyobsazristKolem \ 2 - VnitrniOkraj

        FVelkynadpis = New Drawing.Font("Arial", 20)

        '* vypíšu nadpis
        'TISK     1
        Call WriteText(e.Graphics, "Skotrace oddělení " & _Oddeleni.PrisonDepartmentName, FVelkynadpis, OkrajVlevo + (SirkaVytiskovyobsazristKolem \ 2), OkrajNahore)

        ' The first column starts 20 in from the left margin and 50 below the top, under the
        ' title.
        Pozice = New Point(OkrajVlevo + 20, OkrajNahore + 50)

        ' Counts columns in use: 1 for the left column, 2 for the right one, and 3 means nothing
        ' more fits.
        NarizeniSloupce = 1

        ' z oddělení si vyberu ukazatel na jednotlivé cely
        PrintDocSkontraceCollection = _Oddeleni.getAllRooms

        ' Rooms are taken in the order getAllRooms returns them.
        For i = 0 To PrintDocSkontraceCollection.Count - 1      'Vykreslím je do pohledu mezi celámi tak aby seděli do taška
            ' Retries the same room after switching columns; it exits only once the room is drawn
            ' or layout is aborted.
            Do
                LoznicePole = CType(PrintDocSkontraceCollection(i), clsPrisonRoom)

                PoziceLoznice = DrawLoznice(e.Graphics, LoznicePole, Pozice, True)

                ' A room fits when its bottom is above the page bottom minus 50. For a paper 1169
                ' high: 1169 - 60 = 1109, so the limit is 30 + 1109 - 50 = 1089.
                If PoziceLoznice.Y + PoziceLoznice.Height < OkrajNahore + VyskaVytiskovyobsazritKolem - 50 Then
                    PoziceLoznice = DrawLoznice(e.Graphics, LoznicePole, Pozice)
                    ' The next room starts below this one, with a gap of MezeraMeziLoznicemi (10).
                    Pozice.Y = CInt(PoziceLoznice.Y + PoziceLoznice.Height + MezeraMeziLoznicemi)
                    Exit Do
                End If
                ' The second column starts 20 past the page's horizontal middle, at the same top
                ' as the first column.
                Pozice.X = OkrajVlevo + (SirkaVytiskovyobsazristKolem \ 2) + 20
                Pozice.Y = OkrajNahore + 50
                NarizeniSloupce += 1
                ' A third column would be off the page, so a message box is shown and the handler
                ' returns without drawing the total.
                If NarizeniSloupce = 3 Then
                    MsgBox("Skontraci nelze vytvořit! Nevejde se na papír", MsgBoxStyle.Critical, "Skontrace")
                    Exit Sub
                End If
            Loop

        Next

        ' The total fills the reserved 50-high band at the bottom of the printable area, using the
        ' department's own count.
        DrawTextInRect(e.Graphics, "Celkem " & _Oddeleni.CountOfPrisons & " osob", _
                       New Font("Arial", 18, FontStyle.Bold), _
                       New Rectangle(OkrajVlevo, OkrajNahore - 50 + VyskaVytiskovyobsazritKolem, SirkaVytiskovyobsazristKolem, 50), ContentAlignment.MiddleCenter)
        ' The roster always has exactly one page.
        e.HasMorePages = False

    End Sub

    'vrátí obdélník kam se vypsal text
    Private Function WriteText(ByVal gr As Graphics, ByVal txt As String, ByVal f As Font, ByVal x As Integer, ByVal y As Integer) As Rectangle
        ' Horizontally centers the text on x with y as its top edge, and returns the measured box
        ' the text occupies.
        Dim h As Integer
        Dim w As Integer

        ' The measurement is converted from Single to Integer by rounding, so the centering offset
        ' w \ 2 is approximate to a unit.
        w = CType(gr.MeasureString(txt, f).Width, Integer)
        h = CType(gr.MeasureString(txt, f).Height, Integer)


        gr.DrawString(txt, f, Brushes.Black, x - w \ 2, y)
        WriteText = New Rectangle(x - w \ 2, y, w, h)
    End Function

    ' vypiseTExt

    ' bez dramatického představení stručná použití

    ' vrací obdělník s textem
    ' Parametry

    ' gr - objekt graphics na který chceme vypsat text

    ' txt -text, který se chce vypsat

    ' f - font kterým chceme text vypsat

    ' r - oblast, kde se má text nacházet

    ' TxtAlig - místění textu ke zvolenému místu

    ' [Simulace] - pokud je True pak se pouze simulauje výpis a NEvypisuje

    'vrací obdélník kam se vypsal text
    Private Function DrawTextInRect(ByVal gr As Graphics, ByVal Txt As String, ByVal f As Font, ByVal r As Rectangle, Optional ByVal TxtAlig As ContentAlignment = ContentAlignment.MiddleCenter, Optional ByVal Simulace As Boolean = False) As Rectangle
        ' The same as DrawRectWithText without the border, returning the given rectangle.
        DrawTextInRect = DrawRectWithText(gr, Txt, f, r, TxtAlig, Simulace, False)
    End Function

    ' vypiseTExtVOboru

    ' bez dramatického představení stručná použití

    ' vrací obdělník s textem
    ' Parametry

    ' gr - objekt graphics na který chceme vypsat text

    ' txt -text, který se chce vypsat

    ' f - font kterým chceme text vypsat

    ' r - oblast, kde se má text nacházet

    ' TxtAlig - místění textu ke zvolenému místu

    ' [Simulace] - pokud je True pak se pouze simulauje výpis a NEvypisuje

    ' [KreslitObdelnik] - pokud je TRUE pak kreslí čáru ohraničující text  
    Private Function DrawRectWithText(ByVal gr As Graphics, ByVal Txt As String, ByVal f As Font, ByVal r As Rectangle, Optional ByVal TxtAlig As ContentAlignment = ContentAlignment.MiddleCenter, Optional ByVal Simulace As Boolean = False, Optional ByVal KreslitObdelnik As Boolean = True) As Rectangle
        ' Draws the border only when it is requested and this is not a simulation. It measures the
        ' text, places it by TxtAlig, and returns r unchanged rather than the text's own box.
        Dim x, y, w, h As Integer
        If Not Simulace And KreslitObdelnik Then
            gr.DrawRectangle(Pens.Black, r)
        End If
        ' MeasureString gives the text's size in the Graphics units; the conversion to Integer
        ' rounds it.
        h = CType(gr.MeasureString(Txt, f).Height, Integer)
        w = CType(gr.MeasureString(Txt, f).Width, Integer)

        ' Example for MiddleCenter: a 100-wide cell with 40-wide text gives x = r.X + 30. If the
        ' text is wider than r, the offset is negative and the text overflows on both sides. The
        ' nine cases cover every ContentAlignment value.
        Select Case TxtAlig
            Case ContentAlignment.BottomCenter
                x = r.X + ((r.Width - w) \ 2)
                y = r.Y + r.Height - h
            Case ContentAlignment.BottomLeft
                x = r.X
                y = r.Y + r.Height - h
            Case ContentAlignment.BottomRight
                x = r.X + r.Width - w
                y = r.Y + r.Height - h

            Case ContentAlignment.MiddleCenter
                x = r.X + ((r.Width - w) \ 2)
                y = r.Y + ((r.Height - h) \ 2)
            Case ContentAlignment.MiddleLeft
                x = r.X
                y = r.Y + ((r.Height - h) \ 2)
            Case ContentAlignment.MiddleRight
                x = r.X + r.Width - w
                y = r.Y + ((r.Height - h) \ 2)
            Case ContentAlignment.TopCenter
                x = r.X + ((r.Width - w) \ 2)
                y = r.Y
            Case ContentAlignment.TopLeft
                x = r.X
                y = r.Y
            Case ContentAlignment.TopRight
                x = r.X + r.Width - w
                y = r.Y
        End Select
        If Not Simulace Then
            ' The string is drawn at a point, so it is neither wrapped nor clipped to r.
            gr.DrawString(Txt, f, Brushes.Black, CType(x, Single), CType(y, Single))
        End If

        ' Returning the input rectangle lets callers chain cells by adding its Width or Height.
        Return r
    End Function

End Module
