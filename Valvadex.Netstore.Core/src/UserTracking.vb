' Builds an HTML diagnostic report from request-related name/value collections supplied by
' ConvertCollections. GenerateReport picks sections by ReportType. For each selected collection
' that is not Nothing, it appends a heading table and then the two-column table produced by
' CollectionToHtmlTable. Keys and values are HTML-encoded, and card-related fields and __VIEWSTATE
' are left out of every table.
Imports System.Collections.Specialized
Imports System.Web

Imports Valvadex.Netstore.Common.CommonProject

Public NotInheritable Class UserTracking
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Complete includes all six sections, CompleteWithoutForm includes all except the form
    ''' section, and each Only value includes just its one section. The "Client Tracer Information"
    ''' header table always comes first, so every result starts with it.
    ''' </summary>
    Public Shared Function GenerateReport(ByVal formato As ReportType) As String
        Dim Html As String = String.Empty
        Dim strText As String = String.Empty
        Dim convCollection As New ConvertCollections


        '1. Prepare the Html template
        Html = "<TABLE BORDER=""0"" WIDTH=""100%"" CELLPADDING=""1"" CELLSPACING=""0""><TR><TD COLSPAN=""2"" class=""da0""> <!--HEADER--></TD></TR></TABLE>"
        ' The template's <!--HEADER--> marker is replaced into a new string each time, so the same
        ' template serves every section heading without being altered.
        strText += Html.Replace("<!--HEADER-->", "Client Tracer Information")

        'Browser Collection
        If Not convCollection.BrowserCollection Is Nothing And (formato = ReportType.OnlyBrowser Or formato = ReportType.Complete Or formato = ReportType.CompleteWithoutForm) Then
            ' An ApplicationException from building a table is swallowed, and the heading already
            ' appended stays in the output without its table. Other exception types propagate to
            ' the caller.
            Try
                strText += "<br /><br />" + Html.Replace("<!--HEADER-->", "Informações do browser")
                strText += CollectionToHtmlTable(convCollection.BrowserCollection)
            Catch ex As ApplicationException
            End Try
        End If

        'Form Collection
        If Not convCollection.FormCollection Is Nothing And (formato = ReportType.OnlyForm Or formato = ReportType.Complete) Then
            Try
                strText += "<br /><br />" + Html.Replace("<!--HEADER-->", "Informações de Formulário")
                strText += CollectionToHtmlTable(convCollection.FormCollection)
            Catch ex As ApplicationException
            End Try
        End If

        'Cookies Collection
        If Not convCollection.CookiesCollection Is Nothing And (formato = ReportType.OnlyCookies Or formato = ReportType.Complete Or formato = ReportType.CompleteWithoutForm) Then
            Try
                strText += "<br /><br />" + Html.Replace("<!--HEADER-->", "Informações de Cookies")
                strText += CollectionToHtmlTable(convCollection.CookiesCollection)
            Catch ex As ApplicationException
            End Try
        End If

        'Session Collection
        If Not convCollection.SessionCollection Is Nothing And (formato = ReportType.OnlySession Or formato = ReportType.Complete Or formato = ReportType.CompleteWithoutForm) Then
            Try
                strText += "<br /><br />" + Html.Replace("<!--HEADER-->", "Informações de variáveis de Sessão")
                strText += CollectionToHtmlTable(convCollection.SessionCollection)
            Catch ex As ApplicationException
            End Try
        End If

        'ServerVariables
        If Not convCollection.ServerCollection Is Nothing And (formato = ReportType.OnlyServer Or formato = ReportType.Complete Or formato = ReportType.CompleteWithoutForm) Then
            Try
                strText += "<br /><br />" + Html.Replace("<!--HEADER-->", "Informações de variáveis de Servidor")
                strText += CollectionToHtmlTable(convCollection.ServerCollection)
            Catch ex As ApplicationException
            End Try
        End If

        'QueryString Collection
        If Not convCollection.QueryCollection Is Nothing And (formato = ReportType.OnlyQuerystring Or formato = ReportType.Complete Or formato = ReportType.CompleteWithoutForm) Then
            Try
                strText += "<br /><br />" + Html.Replace("<!--HEADER-->", "Informações de QueryStrings")
                strText += CollectionToHtmlTable(convCollection.QueryCollection)
            Catch ex As ApplicationException
            End Try
        End If

        Return strText
    End Function

    ''' <summary>
    ''' Renders a collection as a Nome/Valor table. It iterates over a copy filled with Add, so the
    ''' caller's collection is only read.
    ''' </summary>
    Private Shared Function CollectionToHtmlTable(ByVal collection As NameValueCollection) As String
        Dim Collection2 As New NameValueCollection
        Collection2.Add(collection)
        Dim strText As String
        Dim strHtml As String = "<TD class=""da1""><!--VALUE--></TD>"
        strText = "<TABLE width=""100%""><TR class=""da2"">" + strHtml.Replace("<!--VALUE-->", " Nome") + " " + strHtml.Replace("<!--VALUE-->", " Valor") + "</TR>"
        Dim iLoop As Integer

        ' An empty collection yields a table holding only the header row.
        If Collection2.Count <= 0 Then
            Collection2.Add("N/A", "")
        Else
            ' Keys are matched as substrings of this list, ignoring case. So CardNumber and
            ' __viewstate are skipped, and so is a short key such as card or holder.
            Dim dadosIgnorados As String = "cardholder cardholdercpf cardnumber cardcvv cardemissor cardvalidmonth cardvalidyear __VIEWSTATE"
            For iLoop = 0 To Collection2.Count - 1
                ' A null key bypasses the filter and is written as a row. Every key and value is
                ' HTML-encoded, so characters such as < and & show as text rather than markup.
                If Collection2.Keys(iLoop) Is Nothing OrElse dadosIgnorados.IndexOf(Collection2.Keys(iLoop), StringComparison.OrdinalIgnoreCase) < 0 Then
                    strText += "<TR valign=""top"" class=""da3"">" + strHtml.Replace("<!--VALUE-->", HttpUtility.HtmlEncode(Collection2.Keys(iLoop))) + " " + strHtml.Replace("<!--VALUE-->", HttpUtility.HtmlEncode(Collection2(iLoop))) + "</TR>"
                End If
            Next
        End If

        ' The closing tag is added in both branches, so the result is always a complete table.
        strText += "</TABLE>"
        Return strText
    End Function

End Class
