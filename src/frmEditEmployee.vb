' Shows one employee in a modal dialog by handing the employee and its Person to several child
' user controls, and re-stacks those controls whenever the name control resizes. ShowDialog must
' be given the employee, because it fills the controls through LoadData before the modal loop
' starts. When the employment-class control reports a change, every control is reloaded with the
' employee it passes. Any way of closing returns OK.
Imports msAccessDB

Public Class frmEditEmployee
    Private lkFormControler As clsFormControler
    Private lkEmployee As clsEmployee
    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    Sub New()
        MyBase.New()
        ' Created before InitializeComponent, so the controller already exists while designer code
        ' runs.
        lkFormControler = New clsFormControler(Me)
        'Toto volání je vyžadováno návrháøem.
        InitializeComponent()

        ' Pøidejte jakýkoliv kód inicializace po volání funkce InitializeComponent().

    End Sub
    ''' <summary>
    ''' Zobrazí se formuláø a naplní se daty zadaného zaměstnance
    ''' </summary>
    Overloads Function ShowDialog(ByVal forEmployee As clsEmployee, ByVal owner As System.Windows.Forms.IWin32Window) As DialogResult
        LoadData(forEmployee)

        Return (MyBase.ShowDialog(owner))
    End Function
    ''' <summary>
    ''' Natvruje data
    ''' </summary>
    Private Sub LoadData(ByVal emp As clsEmployee)
        lkEmployee = emp
        If lkEmployee IsNot Nothing Then
            lblInfo.Text = "Načítám data pro " & lkEmployee.EmployeeFullName
        End If

        UcPersonName1.Person = lkEmployee.Person
        UcPersonBirthDate1.Person = lkEmployee.Person
        UcEmpCls1.Employee = lkEmployee
        UcPersonTitul1.Person = lkEmployee.Person
        UcFotka1.Person = lkEmployee.Person
        ' The loading text set above is replaced here once all controls have their data.
        lblInfo.Text = "Data byla úspěšně načtena."
    End Sub

    Private Sub frmEditEmployee_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Stav dialogu si budu pracovat manuálnì.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub frmEditEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub UcEmpCls1_ChangeEmployClass(ByVal Employee As clsEmployee) Handles UcEmpCls1.ChangeEmployClass
        ' Refills every child control, not just the one that raised the event.
        LoadData(Employee)
    End Sub
    ''' <summary>
    ''' Požadavek na uzavøení
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        CloseMe()
    End Sub
    ''' <summary>
    ''' Uzavøení dialogu
    ''' </summary>
    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub UcPersonName1_WasResized(ByVal sender As System.Windows.Forms.Control) Handles UcPersonName1.WasResized
        ' Birth date goes under the name control, separated by both margins: name at Y=10, height
        ' 80, margins 3 and 3 gives Y=96.
        UcPersonBirthDate1.Location = New Point(UcPersonName1.Location.X, UcPersonName1.Location.Y + UcPersonName1.Size.Height + UcPersonName1.Margin.Bottom + UcPersonBirthDate1.Margin.Top)
        ' Title sits right of birth date; its top edge is shifted by the difference of the two top
        ' margins.
        UcPersonTitul1.Location = New Point(UcPersonBirthDate1.Location.X + UcPersonBirthDate1.Size.Width + UcPersonBirthDate1.Margin.Right + UcPersonTitul1.Margin.Left, UcPersonBirthDate1.Location.Y - UcPersonBirthDate1.Margin.Top + UcPersonTitul1.Margin.Top)
        UcEmpCls1.Location = New Point(UcPersonBirthDate1.Location.X, UcPersonBirthDate1.Location.Y + UcPersonBirthDate1.Size.Height + UcPersonBirthDate1.Margin.Bottom + UcEmpCls1.Margin.Top)
    End Sub


End Class
