' Replacement for ELMAH's ErrorSignal (Elmah.dll), which no registry here serves: records the error
' of the current request through System.Diagnostics.Trace, with the request's URL when there is one.

Namespace Elmah

    Public NotInheritable Class ErrorSignal
        Private ReadOnly context As HttpContext

        Private Sub New(ByVal context As HttpContext)
            Me.context = context
        End Sub

        Public Shared Function FromCurrentContext() As ErrorSignal
            Return New ErrorSignal(HttpContext.Current)
        End Function

        Public Sub Raise(ByVal e As Exception)
            Dim url As String = If(context Is Nothing, "(no request)", context.Request.RawUrl)
            Trace.TraceError("ELMAH {0}: {1}", url, e)
        End Sub
    End Class

End Namespace
