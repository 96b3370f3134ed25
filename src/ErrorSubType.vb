''' <summary>
''' Secondary classification for an ErrorInfo, with None as the zero default.
''' </summary>
Public Enum ErrorSubType
    None = 0
    NetworkIssue = 1
    DatacentreIssue = 2
End Enum
