''' <summary>
''' Chooses whether an email body is HTML (0) or plain text (1).
''' </summary>
Public Enum EmailBodyFormat
    Html = 0
    Text = 1
End Enum
