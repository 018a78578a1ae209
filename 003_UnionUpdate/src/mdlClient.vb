Imports GarviLin.Client

''' <summary>
''' The licence-server client that the server check in 002's mdlCheckVersion.vb (linked here for its
''' IniFile) sets; the updater itself never connects.
''' </summary>
Module mdlClient
    Public clsClient As EvreNiaClient
End Module
