' Saves a mailing-list subscriber by email: a matching row is updated, otherwise a new one is
' inserted, and any failure is logged and reported as False with its message kept.
Imports System.Data.Common
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Data.Linq
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Dal.Helpers

Public Class MailingManager
    ''' <summary>
    ''' Shared by all callers and set only on failure, so it can still hold an older error after a
    ''' later success.
    ''' </summary>
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    Public Shared Function InsertItem(ByVal _mailingNome As String, ByVal _mailingEmail As String, ByVal _mailingEnviar As Boolean) As Boolean
        Using Db As New NetstoreObjectsDataContext
            Try
                ' A result of Nothing selects the insert branch; if several rows share the email,
                ' only the one returned here changes.
                Dim Mailing = (From m In Db.Tb_Mailings _
                              Where m.mailingEmail = _mailingEmail _
                              Select m).FirstOrDefault

                If Mailing IsNot Nothing Then
                    Mailing.mailingDataAlt = DateTime.Now
                    Mailing.mailingEmail = _mailingEmail
                    Mailing.mailingEnviar = _mailingEnviar
                    Mailing.mailingNome = _mailingNome
                Else
                    Dim NewMailing As New Tb_Mailing()
                    NewMailing.mailingNome = _mailingNome
                    NewMailing.mailingEmail = _mailingEmail
                    NewMailing.mailingDataAlt = DateTime.Now
                    ' The creation date is set only on insert, so updates keep the original value.
                    NewMailing.mailingDatacad = DateTime.Now
                    NewMailing.mailingEnviar = _mailingEnviar
                    Db.Tb_Mailings.InsertOnSubmit(NewMailing)
                End If
                ' The fetched row is tracked by Db, so the update branch needs no insert call
                ' before this submit.
                Db.SubmitChanges()
                Return True
            Catch ex As Exception
                Elmah.ErrorSignal.FromCurrentContext().Raise(ex)
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function

End Class
