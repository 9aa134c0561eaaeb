' Replacement for Microsoft's AntiXss library (Microsoft.Security.Application.AntiXss), which no
' registry here serves and Mono's System.Web lacks: white-list encoding of text for HTML and URLs.

Namespace Microsoft.Security.Application

    Public NotInheritable Class AntiXss
        Private Sub New()
        End Sub

        Private Shared Function IsSafe(ByVal c As Char) As Boolean
            Return (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "0"c AndAlso c <= "9"c)
        End Function

        ''' <summary>Letters, digits, space, dot, comma, dash and underscore stay; every other character becomes &amp;#n;.</summary>
        Public Shared Function HtmlEncode(ByVal input As String) As String
            If input Is Nothing Then Return Nothing
            Dim result As New StringBuilder(input.Length)
            For Each c As Char In input
                If IsSafe(c) OrElse " .,-_".IndexOf(c) >= 0 Then result.Append(c) Else result.Append("&#").Append(AscW(c) And &HFFFF).Append(";"c)
            Next
            Return result.ToString()
        End Function

        ''' <summary>Letters, digits, dot, dash and underscore stay; every other byte of the UTF-8 text becomes %XX.</summary>
        Public Shared Function UrlEncode(ByVal input As String) As String
            If input Is Nothing Then Return Nothing
            Dim result As New StringBuilder(input.Length)
            For Each b As Byte In Encoding.UTF8.GetBytes(input)
                Dim c As Char = ChrW(b)
                If b < 128 AndAlso (IsSafe(c) OrElse ".-_".IndexOf(c) >= 0) Then result.Append(c) Else result.Append("%"c).Append(b.ToString("x2"))
            Next
            Return result.ToString()
        End Function
    End Class

End Namespace
