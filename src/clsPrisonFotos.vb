''' <summary>
''' Loads all photo links of one prisoner in a single query, serves them by index, picks the main
''' photo and switches which one is main. The list is read once in the constructor. Adding and
''' deleting act on the database through clsPrisonFoto, so the loaded list changes only when a new
''' clsPrisonFotos is built.
''' </summary>
Public Class clsPrisonFotos
    Private lkPrisonId As Int32
    Private lkPFotos As ArrayList
    Public Sub New(ByVal id As Integer)
        MyBase.New()
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        With VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonPhotos.* FROM pev_tblPrisonPhotos WHERE (((pev_tblPrisonPhotos.PrisonId)=" & id & "));")
            lkPrisonId = id
            lkPFotos = New ArrayList
            If .RecordCount > 0 Then
                For vrx As Integer = 1 To .RecordCount
                    lkPFotos.Add(New clsPrisonFoto(.Fields))
                    .MoveNext()
                Next
            End If
            .Close()
        End With
    End Sub

    Default Public ReadOnly Property PrisonFoto(ByVal index As Integer) As clsPrisonFoto
        Get
            ' An index outside 0 to Count-1 yields Nothing instead of an exception.
            If lkPFotos IsNot Nothing AndAlso index >= 0 And index < lkPFotos.Count Then
                Return lkPFotos.Item(index)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property PrisonFotosCount() As Integer
        Get
            Return lkPFotos.Count
        End Get
    End Property

    Public ReadOnly Property MainPrisonFoto() As clsPrisonFoto
        Get
            Dim vr As clsPrisonFoto = Nothing
            If Me.PrisonFotosCount > 0 Then
                For vrx As Integer = 1 To lkPFotos.Count
                    If PrisonFoto(vrx - 1).IsMainPrisonFoto Then
                        vr = Me.PrisonFoto(vrx - 1)
                        Exit For
                    End If
                Next
                ' With no photo flagged as main, the first one stands in, so HasMainFoto is True
                ' whenever at least one photo exists.
                If vr Is Nothing Then vr = PrisonFoto(0)
            End If
            Return vr
        End Get
    End Property

    Public ReadOnly Property HasMainFoto() As Boolean
        Get
            Return Not MainPrisonFoto Is Nothing
        End Get
    End Property

    Public Function SetFotoAsMain(ByVal pFotoId As Integer)
        Dim vr As clsPrisonFoto = Nothing
        If Me.PrisonFotosCount > 0 Then
            For vrx As Integer = 0 To Me.PrisonFotosCount - 1
                ' Example: with photos 5 (main) and 7, SetFotoAsMain(7) clears and saves 5, sets
                ' and saves 7, and returns photo 7. An id not in the list only clears the current
                ' main and returns Nothing.
                If Me.PrisonFoto(vrx).IsMainPrisonFoto And Me.PrisonFoto(vrx).PrisonFotoId <> pFotoId Then
                    Me.PrisonFoto(vrx).IsMainPrisonFoto = False
                ElseIf Me.PrisonFoto(vrx).PrisonFotoId = pFotoId Then
                    Me.PrisonFoto(vrx).IsMainPrisonFoto = True
                    vr = Me.PrisonFoto(vrx)
                End If
            Next
        End If
        Return vr
    End Function

    Public Function SetFotoAsMain(ByVal pFoto As clsPrisonFoto)
        Return SetFotoAsMain(pFoto.PrisonFotoId)
    End Function


    Public Overloads Function AddNewPrisonFoto(ByVal img As clsDtbImage, Optional ByVal FotoTypeId As Integer = 1) As clsPrisonFoto
        Return New clsPrisonFoto(Me.lkPrisonId, img.DtbImgId, FotoTypeId)
    End Function

    Public Sub DeletePrisonFoto(ByVal index As Integer)
        If lkPFotos IsNot Nothing AndAlso index >= 0 AndAlso index < lkPFotos.Count Then
            ' Deletes the row only. The entry stays in this list, so the indexes of the other
            ' photos do not shift.
            Me.PrisonFoto(index).RemovePrisonFoto()
        End If
    End Sub
End Class
