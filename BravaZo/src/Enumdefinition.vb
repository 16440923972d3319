''' <summary>
''' Integer job status codes; no member uses 5 or 6, and TimeOut is 7.
''' </summary>
Module Enumdefinition
    Public Enum JobStatus
        Completed = 0
        Opened = 1
        Pending = 2
        Cancelled = 3
        Extended = 4
        TimeOut = 7
    End Enum
End Module
