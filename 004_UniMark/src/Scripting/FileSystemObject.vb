Imports System.Runtime.InteropServices

Namespace Scripting
    ''' <summary>
    ''' The Windows Scripting Runtime's file object, as mdlCommon.ReadTextFile makes it by its ProgId:
    ''' OpenTextFile opens a text file to read.
    ''' </summary>
    <ProgId("Scripting.FileSystemObject"), ComVisible(True)>
    Public Class FileSystemObject
        ''' <summary>
        ''' Supports reading only; a missing file throws unless Create is True, in which case an
        ''' empty file is made and opened.
        ''' </summary>
        Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As IOMode = IOMode.ForReading, Optional ByVal Create As Boolean = False, Optional ByVal Format As Tristate = Tristate.TristateFalse) As TextStream
            If IOMode <> IOMode.ForReading Then Throw New NotSupportedException("Only reading is supported.")
            If Not System.IO.File.Exists(FileName) Then
                If Not Create Then Throw New System.IO.FileNotFoundException(FileName)
                ' Writing "" creates the file empty, so ReadAll on it returns "".
                System.IO.File.WriteAllText(FileName, "")
            End If
            Dim enc As System.Text.Encoding
            ' Maps the format to an encoding: TristateTrue gives UTF-16 (Encoding.Unicode),
            ' TristateUseDefault gives the system's default encoding, and TristateFalse or any
            ' other value gives Windows code page 1252.
            Select Case Format
                Case Tristate.TristateTrue
                    enc = System.Text.Encoding.Unicode
                Case Tristate.TristateUseDefault
                    enc = System.Text.Encoding.Default
                Case Else
                    enc = System.Text.Encoding.GetEncoding(1252)
            End Select
            ' The reader stays open until TextStream.Close is called, and this StreamReader
            ' constructor still follows a byte order mark if the file has one.
            Return New TextStream(New System.IO.StreamReader(FileName, enc))
        End Function
    End Class
End Namespace
