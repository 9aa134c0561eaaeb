Imports System.Globalization
Imports System.Xml.Linq

Public NotInheritable Class SiteContents

    ''' <summary>
    ''' The constructor is private, so only the shared members are reachable.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " metodos "

#Region " GetItemText "

    ''' <summary>
    ''' Returns the Text child of the first element whose ID attribute equals itemId, or an
    ''' empty string when nothing matches. ID is compared as text, so "07" does not match 7. An
    ''' element without ID, or a match without Text, throws NullReferenceException.
    ''' </summary>
    Public Shared Function GetItemText(ByVal itemId As Integer, ByVal xmlRootElement As IEnumerable(Of XElement)) As String

        'pega o elemente do xml que corresponde ao item informado
        Dim node As XElement = _
            (From item In xmlRootElement Where item.Attribute("ID").Value = itemId.ToString(CultureInfo.InvariantCulture) Select item).FirstOrDefault()

        'inicializa a variavel com string vazia
        Dim result As String = String.Empty

        'verifica se o valor nao e nulo
        If Not node Is Nothing Then
            result = node.Element("Text").Value
        End If

        Return result
    End Function

#End Region 'GetItemText

#Region " GetItemLocation "

    ''' <summary>
    ''' Same lookup as GetItemText, but returns the Location attribute.
    ''' </summary>
    Public Shared Function GetItemLocation(ByVal itemId As Integer, ByVal xmlRootElement As IEnumerable(Of XElement)) As String

        'pega o elemente do xml que corresponde ao item informado
        Dim node As XElement = _
            (From item In xmlRootElement Where item.Attribute("ID").Value = itemId.ToString(CultureInfo.InvariantCulture) Select item).FirstOrDefault()

        Dim result As String = String.Empty

        'verifica se o valor nao e nulo
        If Not node Is Nothing Then
            result = node.Attribute("Location").Value
        End If

        Return result
    End Function

#End Region 'GetItemLocation

#End Region  'metodos

End Class
