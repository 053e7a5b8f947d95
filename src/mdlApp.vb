Module mdlApp

    Public VISitorApp As clsApp

    ''' <summary>
    ''' Day and month have no leading zeros; the year has four digits.
    ''' </summary>
    Public Const cDateFormat As String = "d.M.yyyy"

    Public Const cTimeToShowErrIcon As Integer = 5

    ''' <summary>
    ''' Minimální délka hesla pro přístup do aplikace
    ''' </summary>
    ''' <remarks></remarks>
    Public Const cMinimalUserPassWordLenght As Integer = 5

    ''' <summary>
    ''' This is the latest date a Date can hold.
    ''' </summary>
    Public Const cVeryFutureDate As Date = #12/31/9999#

    Public Const cShowHelpBubble As Boolean = False   'Jass jestli se ukazují bubliny v nabídce
    ''' <summary>
    ''' The run-time switch starts from the constant and can be changed while the application runs.
    ''' </summary>
    Public ShowHelpBubble As Boolean = cShowHelpBubble   'Jass jestli se ukazují bubliny v nabídce

    ''' <summary>
    ''' The text a text box will hold once a typed key replaces its selection: KeyPress fires
    ''' before the key reaches Text.
    ''' </summary>
    Public Function TextAfterKey(ByVal tb As TextBox, ByVal key As Char) As String
        Return tb.Text.Remove(tb.SelectionStart, tb.SelectionLength).Insert(tb.SelectionStart, key)
    End Function

End Module
