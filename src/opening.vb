''' <summary>
''' Holds one module-wide public string field, which starts as the text "true" rather than a
''' Boolean.
''' </summary>
Module opening
    Public opened As String = "true"
End Module
