''' <summary>
''' Two kinds of message: an error or a warning.
''' </summary>
Public Enum ErrorType
    ErrorMsg
    WarningMsg
End Enum
