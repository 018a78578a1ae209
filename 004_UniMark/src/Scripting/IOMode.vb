Namespace Scripting
    ''' <summary>How OpenTextFile opens a file (the Scripting Runtime's values).</summary>
    Public Enum IOMode
        ForReading = 1
        ForWriting = 2
        ForAppending = 8
    End Enum
End Namespace
