Imports Valvadex.Netstore.Dal

Public Class AviseMe
    Private Shared m_ErrorMessage As String = String.Empty

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' Upserts one notification request per email and product pair: a matching row is refreshed in
    ''' place, otherwise a new row is queued, and both paths are saved by the single SubmitChanges
    ''' below.
    ''' </summary>
    Public Shared Function InsertItem(ByVal _produtoID As Integer, ByVal _aviseMeNome As String, ByVal _aviseMeEmail As String) As Boolean

        Using db As New NetstoreObjectsDataContext()
            Try
                Dim aviseme = (From a In db.Tb_Avisemes _
                Where a.avisemeEmail = _aviseMeEmail _
                AndAlso a.produtoID = _produtoID _
                Select a).FirstOrDefault()

                ' A repeat request for the same email and product resets the read and sent flags
                ' and the registration time, so the row counts as a new pending request instead of
                ' creating a duplicate.
                If Not aviseme Is Nothing Then
                    ' Update existing
                    aviseme.avisemeNomeCliente = _aviseMeNome
                    aviseme.avisemeDataCad = DateTime.Now
                    aviseme.avisemeLido = False
                    aviseme.avisemeEnviado = False
                Else
                    ' Create new
                    Dim NewEntity As New Tb_Aviseme()
                    NewEntity.produtoID = _produtoID
                    NewEntity.avisemeNomeCliente = _aviseMeNome
                    NewEntity.avisemeEmail = _aviseMeEmail
                    NewEntity.avisemeDataCad = DateTime.Now
                    NewEntity.avisemeEnviadoData = DateTime.Parse("01/01/1990")

                    ' Call manager save
                    db.Tb_Avisemes.InsertOnSubmit(NewEntity)
                End If

                ' SubmitChanges
                db.SubmitChanges()

                ' Shared across every caller in the process, so success clears the text left by an
                ' earlier failure.
                m_ErrorMessage = String.Empty

                Return True
            Catch ex As Exception
                ' Failure is reported to the caller by returning False with the friendly message,
                ' while the original exception goes to Elmah through the current HTTP context.
                InsertItem = False
                m_ErrorMessage = "Erro ao cadastrar no aviso de disponibilidade de produto. Tente novamente."
                Dim _errorSignal = Elmah.ErrorSignal.FromCurrentContext
                _errorSignal.Raise(ex)
            End Try
        End Using
    End Function
End Class
