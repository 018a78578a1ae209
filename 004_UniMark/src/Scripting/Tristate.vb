Namespace Scripting
    ''' <summary>The text format OpenTextFile reads: Unicode (True), ANSI (False) or the system default.</summary>
    Public Enum Tristate
        TristateUseDefault = -2
        TristateTrue = -1
        TristateFalse = 0
    End Enum
End Namespace
