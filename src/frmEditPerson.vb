Imports msAccessDB

Public Class frmEditPerson
    Dim lkFormControler As clsFormControler
    Dim lkPerson As clsPerson
    'Constructor.
    Sub New()
        MyBase.New()
        'zakládám formcontroru jako první, kvùli tomu aby se mù event chytnul už pøi inicializaci komponent.
        lkFormControler = New clsFormControler(Me)
        'Toto volání je vyžadováno návrháøem.
        InitializeComponent()

    End Sub
    Private Sub LoadData(ByVal forPerson As clsPerson)
        lkPerson = forPerson
        UcPersonName1.Person = forPerson
        UcPersonBirthDate1.Person = forPerson
        ' forPerson must not be Nothing, because the title reads its name. Setting PersonData runs
        ' this as well.
        Me.Text = "Detail - " & forPerson.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)
    End Sub
    Property PersonData() As clsPerson
        Get
            Return (lkPerson)
        End Get
        Set(value As clsPerson)
            LoadData(value)
        End Set
    End Property

    Private Sub frmEditPerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Esc now triggers the close button.
        Me.CancelButton = btnClose
    End Sub
    ''' <summary>
    ''' Zmìna velikosti komponenty, tak je tøeba pøizpùsobit vìci v komponentì ucPersonName1
    ''' </summary>
    Private Sub UcPersonName1_WasResized(ByVal sender As System.Windows.Forms.Control) Handles UcPersonName1.WasResized
        UcPersonBirthDate1.Top = UcPersonName1.Top + UcPersonName1.Height + UcPersonBirthDate1.Margin.Top
        ' Width repeats the left gap on the right: 12*2+330 = 354. The bottom-anchored button's
        ' distance from the bottom edge is kept: 213-178 = 35. With the designer sizes the height
        ' is 89+78+3+35 = 205.
        Me.ClientSize = New Size(UcPersonName1.Left * 2 + UcPersonName1.Width, UcPersonBirthDate1.Top + UcPersonBirthDate1.Height + UcPersonBirthDate1.Margin.Bottom + Me.ClientSize.Height - btnClose.Top)
    End Sub
    ''' <summary>
    ''' Zobrazí se q modální stavu dialog, a hodnoty
    ''' </summary>
    Overloads Function ShowDialog(ByVal forPerson As clsPerson, ByVal owner As System.Windows.Forms.IWin32Window) As DialogResult
        LoadData(forPerson)
        Return (MyBase.ShowDialog(owner))
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
