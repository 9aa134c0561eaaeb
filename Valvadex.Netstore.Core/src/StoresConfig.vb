' Declares enums for field validation kinds, HTTP methods, report sections, tag format and
' line-break choice. None has explicit values, so members number from zero in declaration order.
Imports System.Web


Public Enum FieldType
    NumbersAndLettersWithAccents
    NumbersAndLettersWithoutAccents
    OnlyNumbers
    OnlyLettersWithAccents
    OnlyLettersWithoutAccents
    ValidateEmail
End Enum
#Region "Network's enums"

Public Enum HttpMethod
    [Get]
    Head
    Post
End Enum

#End Region

''' <summary>
''' 0 - Tipos de relatório para abertura de ticket
''' </summary>
Public Enum ReportType
    Complete
    CompleteWithoutForm
    OnlyBrowser
    OnlyCookies
    OnlyForm
    OnlyServer
    OnlySession
    OnlyQuerystring
End Enum

Public Enum TagType
    Text
    Html
End Enum

Public Enum LineBreak
    Yes
    No
End Enum
