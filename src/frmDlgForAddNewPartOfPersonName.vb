Public Class frmDlgForAddNewPartOfPersonName
    ''' <summary>
    ''' inicializace formu
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        lkFormControler = New clsFormControler(Me)
        InitializeComponent()
    End Sub

#Region "Objekty formu"
    Private lkFormControler As clsFormControler

    ''' <summary>
    ''' Nove vkladane jmeno osoby
    ''' </summary>
    ''' <remarks></remarks>
    Private lkNewPartOfName As clsWordOfName

    ''' <summary>
    ''' Typ noveho vkladaneho jmena osoby 
    ''' </summary>
    ''' <remarks></remarks>
    Private lkNameType As clsPersonName.eNamesTypes

#End Region

#Region "Metody formu"

    ''' <summary>
    ''' New word of name
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property xNewWordOfName() As clsWordOfName
        Get
            ' Nothing unless Save passed validation; Cancel clears it.
            Return lkNewPartOfName
        End Get
    End Property

    ''' <summary>
    ''' Type of word
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property xTypeOfWord() As clsTypeOfName
        Get
            ' Read from the combo box when called, so it still returns the selection after Cancel.
            Return Me.SelectedNameType
        End Get
    End Property

    ''' <summary>
    ''' filter pro textbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtNewPartOfName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewPartOfName.KeyDown
        If e.KeyCode = Keys.Space Then
            ' Only typed spaces are blocked here; pasted text can still contain spaces, which the
            ' validation catches.
            e.SuppressKeyPress = True

        End If
    End Sub

#End Region

#Region "Validace a ukládání dat"

    Private Function ValidaceDat() As Boolean
        ' Return hodnota
        Dim lkIsOK As Boolean = False

        If txtNewPartOfName.Text.Length = 0 Then
            UcErrIcon1.ShowErrIcon(5, "Nelze uložit prázdné slovo.", txtNewPartOfName)
            Return lkIsOK
        End If

        ' Needed despite the key filter, because pasted text bypasses KeyDown.
        If txtNewPartOfName.Text.Contains(Space(1)) Then
            UcErrIcon1.ShowErrIcon(5, "Nelze uložit víceslovný výraz.", txtNewPartOfName)
            Return lkIsOK
        End If

        ' An empty selection is rejected the same way as a forbidden type.
        If cboxTypeOfName.SelectedItem Is Nothing OrElse CType(cboxTypeOfName.SelectedItem, clsTypeOfName).ForbiddenType Then
            UcErrIcon1.ShowErrIcon(5, "Je nutné vybrat vhodný typ jména.", cboxTypeOfName)
            Return lkIsOK
        End If
        lkIsOK = True
        Return lkIsOK

    End Function

#End Region

#Region "Zavření formuláře, určení návratové hodnoty"


    Private Sub CloseMe()

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ''Zruší dialogové okno
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        lkNewPartOfName = Nothing
        lkNameType = Nothing
        ''Zavře okno
        CloseMe()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If ValidaceDat() Then


            ' Created only after validation passes, so a cancelled or rejected dialog leaves it
            ' Nothing.
            lkNewPartOfName = New clsWordOfName(txtNewPartOfName.Text, 1)

            ''Potvrdí dialogové okno
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ''Zavře okno
            CloseMe()
        End If
    End Sub

#End Region

    Private Sub frmDlgForAddNewPartOfPersonName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Esc runs btnCancel_Click, so it also clears the result fields.
        Me.CancelButton = btnCancel
    End Sub


    ''' <summary>
    ''' Selected type of name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedNameType() As clsTypeOfName
        Get
            Return CType(cboxTypeOfName.SelectedItem, clsTypeOfName)
        End Get
        Set(ByVal value As clsTypeOfName)
            cboxTypeOfName.SelectedItem = value
            If value Is Nothing Then
                cboxTypeOfName.SelectedText = ""
            Else
                cboxTypeOfName.Text = value.tonName
            End If
        End Set
    End Property

    ''' <summary>
    ''' NewShowDialog
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub ShowDialog(ByVal SelectedTypeOfname As clsTypeOfName)
        ' Naplnění uzivatelskou GUI ComboBoxu
        VISitorApp.ComboBoxFiller.FillComboWithTypeOfName(Me.cboxTypeOfName, -1, eEmptyLineType.SelectType)

        ' Must follow the fill, because the item can only be selected once the list holds it.
        Me.SelectedNameType = SelectedTypeOfname

        ' The returned DialogResult is not passed back, so callers check the DialogResult property
        ' and xNewWordOfName after this returns.
        MyBase.ShowDialog()

    End Sub


End Class
