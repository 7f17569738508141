' Stands in for RemObjects SDK / Data Abstract: placeholder until the types are written.
Namespace RemObjects.SDK
    Public Enum StreamingFormat
        [Default]
    End Enum
End Namespace
