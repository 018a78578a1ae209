' Fills combo boxes with ODBC data source names and font choices, strips Vietnamese diacritics
' from student codes, converts DataTable text from legacy Vietnamese encodings to Unicode, and
' maps numeric and named column types between type systems. Convert_font drives the conversion: it
' reads the Unicode vowel string from UnicodeVowels.xml, loads the per-encoding map from the
' Encodings folder beside the executable, then hands every cell to ConvertVNToUnicode. That
' routine sends each cell to either StringToString or MulticharToUnicode. The multichar path
' depends on EncodeVNI, which PopulateListBoxFromFile must fill before MulticharToUnicode reads
' it. The type helpers are independent lookups, with SQLDispType and AccDispType falling back to
' DispDBType.
Imports Microsoft.Win32
Imports System.IO
Module mdlConvetToUnicode
''' <summary>
''' Holds one map-file line per element: the first three characters, right-trimmed, are the source
''' sequence and the last three a numeric code. Its contents persist between conversions until the
''' next successful load.
''' </summary>
Public EncodeVNI() As String ' Dung mang de khoi tao bien Public nay
    ''' <summary>
    ''' Appends a user DSN header and the names under the current-user ODBC key, then a system DSN
    ''' header and the names under the local-machine key. Each section is wrapped in its own Try, so
    ''' a failure in one still lets the other run.
    ''' </summary>
    Public Sub GetDSNs(ByVal cmbName As ComboBox)
        Dim sKey As String
        Dim rkey As RegistryKey
        Dim rKeyUser As RegistryKey
        Dim strings() As String
        Dim s As String

        Try
            cmbName.Items.Add("----------User DSN----------")
            rkey = Registry.CurrentUser
            sKey = "SOFTWARE\\ODBC\\ODBC.INI\\ODBC Data Sources"
            ' OpenSubKey returns Nothing when the key is absent, so the next line throws and the
            ' empty Catch leaves only the header in the list.
            rKeyUser = rkey.OpenSubKey(sKey)
            strings = rKeyUser.GetValueNames
            If (strings.Length > 0) Then
                For Each s In strings
                    cmbName.Items.Add(s)
                Next
            End If
            rKeyUser.Close()
            rkey.Close()
        Catch

        End Try

        '------------------
        Try
            ' The header is added before the registry read, so it appears even when no system DSNs
            ' can be read.
            cmbName.Items.Add("----------System DSN----------")
            rkey = Registry.LocalMachine
            sKey = "SOFTWARE\\ODBC\\ODBC.INI\\ODBC Data Sources"
            rKeyUser = rkey.OpenSubKey(sKey)
            strings = rKeyUser.GetValueNames
            If (strings.Length > 0) Then
                For Each s In strings
                    cmbName.Items.Add(s)
                Next
            End If
            rKeyUser.Close()
            rkey.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Offers four encodings and preselects TCVN. "UniCode" matches no Case in Convert_font, so
    ''' choosing it converts nothing.
    ''' </summary>
    Public Sub getFont(ByVal cmbName As ComboBox)
        cmbName.Items.Add("TCVN")
        cmbName.Items.Add("VNI")
        cmbName.Items.Add("VietRes")
        cmbName.Items.Add("UniCode")
        cmbName.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Builds the result one character at a time, looking each lowercased character up in
    ''' ConvertConst. For example, "Nguyễn" becomes "Nguyen".
    ''' </summary>
    Public Function Convert_MaSV_To_KhongDau(ByVal Ma_sv As String) As String
        ' Laid out in triplets, each an accented letter followed by two copies of its base letter.
        ' A match at any position therefore yields a base letter one place later, including for
        ' the plain letter itself.
        Dim ConvertConst As String = "áaaàaaảaaãaaạaaăaaắaaằaaẳaaẵaaặaaâaaấaaầaaẩaaẫaaậaa" _
          & "éeeèeeẻeeẽeeẹeeêeeếeeềeeểeeễeeệeeíiiìiiỉiiĩiiịiióooòooỏooõooọooôooố" _
          & "ooồooổooỗooộooơooớooờooởooỡooợooúuuùuuủuuũuuụuuưuuứuuừuuửuuữuuựuuýyyỳ" _
          & "yyỷyyỹyyỵyyđdd"
        Dim convert_MaSV_Result As String = ""
        For i As Integer = 0 To Ma_sv.Length - 1
            Dim c As String = Ma_sv.Substring(i, 1).ToLower
            ' Plain a, e, i, o, u, y and d are also in the table, so their uppercase forms come
            ' back lowercase. For example, "A" finds "a" at index 1 and returns the "a" at index
            ' 2.
            If ConvertConst.Contains(c) Then
                convert_MaSV_Result &= ConvertConst.Substring(ConvertConst.IndexOf(c) + 1, 1)
            Else
                ' Characters outside the table, such as "B" or digits, keep their original case.
                convert_MaSV_Result &= Ma_sv.Substring(i, 1)
            End If
        Next
        Return convert_MaSV_Result
    End Function
    ''' <summary>
    ''' Applies the same per-character mapping to the Ma_sv column of every row. The table must have
    ''' a column with that name.
    ''' </summary>
    Public Function Convert_MaSV_To_KhongDau(ByVal dtSrc As DataTable) As DataTable
        ' Works on a copy, so the caller's table is left unchanged and the converted copy is
        ' returned.
        Dim dt As DataTable = dtSrc.Copy
        Dim ConvertConst As String = "áaaàaaảaaãaaạaaăaaắaaằaaẳaaẵaaặaaâaaấaaầaaẩaaẫaaậaa" _
           & "éeeèeeẻeeẽeeẹeeêeeếeeềeeểeeễeeệeeíiiìiiỉiiĩiiịiióooòooỏooõooọooôooố" _
           & "ooồooổooỗooộooơooớooờooởooỡooợooúuuùuuủuuũuuụuuưuuứuuừuuửuuữuuựuuýyyỳ" _
           & "yyỷyyỹyyỵyyđdd"
        For Each r As DataRow In dt.Rows
            ' A DBNull cell reads as "" here and is written back as an empty string.
            Dim Ma_sv As String = r.Item("Ma_sv").ToString
            Dim convert_MaSV_Result As String = ""
            For i As Integer = 0 To Ma_sv.Length - 1
                Dim c As String = Ma_sv.Substring(i, 1).ToLower
                If ConvertConst.Contains(c) Then
                    convert_MaSV_Result &= ConvertConst.Substring(ConvertConst.IndexOf(c) + 1, 1)
                Else
                    convert_MaSV_Result &= Ma_sv.Substring(i, 1)
                End If
            Next
            r.Item("Ma_sv") = convert_MaSV_Result
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Lowercases the executable's directory and appends "\Encodings\". For example, C:\App\Bin
    ''' gives "c:\app\bin\Encodings\".
    ''' </summary>
    Private Function GetLocalDirectory() As String
        Dim LocalDirectory As Object
        LocalDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower
        ' GetDirectoryName normally returns no trailing backslash; only a path already ending in
        ' one skips the append.
        If Right(LocalDirectory, 1) <> "\" Then LocalDirectory = LocalDirectory & "\Encodings\"
        Return LocalDirectory
    End Function

    ''' <summary>
    ''' Returns the whole file as a single string through the late-bound Scripting.FileSystemObject.
    ''' </summary>
    Private Function ReadTextFile(ByRef FileName) As String
        Dim Fso As Scripting.FileSystemObject
        Dim Ts As Scripting.TextStream
        Fso = CreateObject("Scripting.FileSystemObject") ' CREATE THE OBJECT
        ' Mode 1 opens the file for reading only.
        Ts = Fso.OpenTextFile(FileName, 1)
        ReadTextFile = Ts.ReadAll()
        Ts.Close()
        Fso = Nothing
    End Function
    ''' <summary>
    ''' Loads every line of a map file into EncodeVNI, in file order, for MulticharToUnicode.
    ''' </summary>
    Private Sub PopulateListBoxFromFile(ByVal FileName As String)
        Dim FileHandle As Object
        Dim FData As Object
        Dim i As Integer

        ' Dir returns "" when no file matches, which makes the routine return early.
        If Dir(FileName) = "" Then
            Exit Sub
        End If

        FileHandle = FreeFile()
        FileOpen(FileHandle, FileName, OpenMode.Input)
        i = 0
        Do While Not EOF(CInt(FileHandle))
            ' Have to read into variable, not widget.
            FData = LineInput(CInt(FileHandle))
            ' EncodeVNI is resized from index 0 and trimmed to the lines read once the loop ends.
            ' A missing file leaves the array as it was.
            ReDim Preserve EncodeVNI(i)
            EncodeVNI(i) = FData
            i = i + 1
        Loop
        ' For an empty file i stays 0, so this resizes to -1 and leaves EncodeVNI as a zero-length
        ' array.
        ReDim Preserve EncodeVNI(i - 1)
        FileClose(CInt(FileHandle))
    End Sub
    ''' <summary>
    ''' Maps each character found in Vowel1 to the character of Vowel2 at the same position, offset
    ''' by two.
    ''' </summary>
    Private Function StringToString(ByVal Vowel1 As String, ByVal Vowel2 As String, ByVal Str As String) As String
        Dim Ch As String = ""
        Dim StrBuff As String = ""
        Dim NewStr As String = ""
        Dim i As Integer = 0
        Dim Ix As Integer = 0

        If IsDBNull(Str) Then
            Return NewStr
        End If
        StrBuff = Str
        For i = 0 To StrBuff.Length - 1
            Ch = StrBuff.Substring(i, 1)
            ' Line breaks are copied as they are, so they are never looked up in Vowel1, whose
            ' whole-file text may itself contain them.
            If Ch = ControlChars.Cr Then
                NewStr = NewStr & ControlChars.Cr
            ElseIf Ch = ControlChars.Lf Then
                NewStr = NewStr & ControlChars.Lf
            Else
                Ix = InStr(Vowel1, Ch)
                If Ix > 0 Then
                    ' InStr is 1-based while Substring is 0-based, so the two strings must be
                    ' aligned with this offset. A match at position 1 of Vowel1 takes 0-based
                    ' index 2 of Vowel2.
                    NewStr = NewStr & Vowel2.Substring(Ix + 1, 1)
                Else
                    NewStr = NewStr & Ch
                End If
            End If
        Next i
        Return NewStr
    End Function

    ''' <summary>
    ''' Works in two passes. The first replaces every mapped sequence with "|" plus its three-digit
    ''' code. The second turns each such marker into one character of UVowels.
    ''' </summary>
    Private Function MulticharToUnicode(ByVal UVowels As String, ByVal Str As String) As String
        Dim Ch As String = ""
        Dim StrBuff As String = ""
        Dim NewStr As String = ""
        Dim i As Integer = 0
        Dim Make3 As Integer = 0
        Dim TestFrom = New Object
        Dim TestTo = New Object

        StrBuff = Str
        ' A Nothing array gives an upper bound of -1, so the loop is skipped and no sequence is
        ' replaced.
        For i = 0 To If(EncodeVNI Is Nothing, -1, EncodeVNI.Length - 1)
            TestFrom = EncodeVNI(i)
            Ch = RTrim(Left(TestFrom, 3))
            ' The Right(…, 3) field must be the numeric code that the second pass reads after "|".
            TestTo = "|" & Right(TestFrom, 3)
            ' Replacements run in file order, so a sequence that contains another mapped sequence
            ' must appear earlier in the file, or its shorter part is replaced first.
            StrBuff = Replace(StrBuff, Ch, TestTo)
        Next
        ' Mid and Len are 1-based, so the scan runs from 1 to the length inclusive.
        i = 1
        Dim StrLength As Object = Len(StrBuff)
        Do While i <= StrLength
            Ch = Mid(StrBuff, i, 1)
            If Ch = ControlChars.Cr Then
                NewStr = NewStr & ControlChars.Cr
                i = i + 1
            ElseIf Ch = ControlChars.Lf Then
                NewStr = NewStr & ControlChars.Lf
                i = i + 1
            Else
                If Ch <> "|" Then
                    NewStr = NewStr & Ch
                    i = i + 1
                Else
                    ' Val reads the next three characters as a number and gives 0 when they are
                    ' not numeric.
                    Make3 = Val(Mid(StrBuff, i + 1, 3))
                    ' A "|" without a nonzero code after it is kept as a literal character.
                    If Make3 = 0 Then
                        NewStr = NewStr & Ch
                        i = i + 1
                    Else
                        ' For example, "|012" gives Make3 = 12, which takes UVowels index 13. The
                        ' scan then skips the bar and the three digits.
                        NewStr = NewStr & UVowels.Substring(Make3 + 1, 1)
                        i = i + 4
                    End If
                End If
            End If
        Loop
        Return NewStr
    End Function

    ''' <summary>
    ''' Rewrites every cell in place using StringToString when kt is 1, otherwise
    ''' MulticharToUnicode. A Nothing table only shows a message.
    ''' </summary>
    Private Sub ConvertVNToUnicode(ByVal Vowels As String, ByVal UVowels As String, ByVal kt As Integer, ByRef dt As DataTable, ByVal FontName As String)
        Dim i, J As Integer
        If dt Is Nothing Then
            Thongbao("Không có dữ liệu để chuyển đổi", vbCritical, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                For J = 0 To dt.Columns.Count - 1
                    If kt = 1 Then
                        ' Only non-null String cells are converted on the lookaside path; other
                        ' types are left untouched.
                        If Not IsDBNull(dt.Rows(i)(J)) And (dt.Rows(i)(J).GetType().ToString = "System.String") Then
                            dt.Rows(i)(J) = StringToString(Vowels, UVowels, dt.Rows(i)(J))
                        End If
                    Else
                        ' On the multichar path, every non-null cell of any type is passed as text
                        ' and the result is assigned back.
                        If Not IsDBNull(dt.Rows(i)(J)) Then
                            dt.Rows(i)(J) = MulticharToUnicode(UVowels, dt.Rows(i)(J))
                        End If
                    End If
                Next
            Next i
            ' Commits the edits so the rewritten rows are no longer marked as modified.
            dt.AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Returns False, after showing a message, when the font name is blank or UnicodeVowels.xml is
    ''' missing; otherwise it converts dt in place and returns True.
    ''' </summary>
    Public Function Convert_font(ByVal FontName As String, ByRef dt As DataTable) As Boolean
        If FontName.Trim = "" Then
            Thongbao("Không thể chuyển đổi được font chữ vì không biết tên font", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
        Dim LocalDirectory As String = GetLocalDirectory()
        Dim UnicodeMapFile As String = LocalDirectory & "UnicodeVowels.xml"
        Dim UVowels As String = ""
        Dim Vowels As String = ""
        Dim ds As New DataSet
        Dim DVR As DataRow
        If File.Exists(UnicodeMapFile) Then
            ds.ReadXml(UnicodeMapFile)
            If ds.Tables.Count > 0 Then
                ' The Unicode vowel string is the first column of the first row of the first table
                ' in the XML file.
                DVR = ds.Tables(0).Rows(0)
                UVowels = DVR(0).ToString
            End If
        Else
            Thongbao("Không thể chuyển đổi dữ liệu được vì không có file font unicode", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
        ' A name matching no Case, including "UniCode", falls through without converting, yet
        ' still returns True.
        Select Case FontName
            Case "VPS"
                Vowels = ReadTextFile(LocalDirectory & "VPSVowels.txt")
                ConvertVNToUnicode(Vowels, UVowels, 1, dt, FontName) ' 1=Lookaside
            Case "VISCII"
                Vowels = ReadTextFile(LocalDirectory & "VISCIIVowels.txt")
                ConvertVNToUnicode(Vowels, UVowels, 1, dt, FontName) ' 1=Lookaside
            Case "TCVN"
                Vowels = ReadTextFile(LocalDirectory & "TCVNVowels.txt")
                ConvertVNToUnicode(Vowels, UVowels, 1, dt, FontName) ' 1=lookaside
            Case "VietRes"
                Vowels = ReadTextFile(LocalDirectory & "VietResVowels.txt")
                ConvertVNToUnicode(Vowels, UVowels, 1, dt, FontName) ' 1=Lookaside
            Case "VNI"
                ' Vowels stays "" on both multichar branches, because that path uses only UVowels
                ' and EncodeVNI.
                PopulateListBoxFromFile(LocalDirectory & "VNIVowelMap.txt")
                ConvertVNToUnicode(Vowels, UVowels, 2, dt, FontName) ' 2=multichar
            Case "VIQR"
                PopulateListBoxFromFile(LocalDirectory & "VIQRVowelMap.txt")
                ConvertVNToUnicode(Vowels, UVowels, 2, dt, FontName) ' 2=multichar
        End Select
        dt.AcceptChanges()
        Return True
    End Function
    ''' <summary>
    ''' Replaces every occurrence of Value1 with Value2 in the named column of each row, then
    ''' commits the changes. A blank field name does nothing.
    ''' </summary>
    Public Sub Replace_FieldValue(ByVal FieldName As String, ByVal Value1 As String, ByVal Value2 As String, ByRef dt As DataTable)
        If FieldName.Trim = "" Then Exit Sub
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                ' ToString is never DBNull, so the test reduces to skipping cells whose text is
                ' empty, which includes null cells.
                If IIf(IsDBNull(dr(FieldName).ToString), "", dr(FieldName).ToString) <> "" Then
                    dr(FieldName) = Replace(dr(FieldName).ToString, Value1, Value2)
                End If
                dr = Nothing
            Next i
            dt.AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Translates the lowercase type names returned by AccDispType's own cases into SQL Server
    ''' names. Each of those thirteen names has an entry here.
    ''' </summary>
    Public Function SQLTypeMatch(ByVal AField As String) As String
        Select Case AField
            Case "byte"
                Return "smallint"
            Case "currency"
                Return "money"
            Case "datetime"
                Return "datetime"
            Case "memo"
                Return "ntext"
            Case "decimal"
                Return "decimal"
            Case "double"
                Return "float"
            Case "integer"
                Return "smallint"
            Case "long"
                Return "int"
            Case "guid"
                Return "uniqueidentifier"
            Case "single"
                Return "real"
            Case "image"
                Return "image"
            Case "text"
                Return "nvarchar"
            Case "yesno"
                Return "bit"
        End Select
        ' Any other name, including "bigint" from AccDispType's fallback, is returned unchanged.
        Return AField
    End Function
    ''' <summary>
    ''' Reports whether a column of source type SType may be copied to a column of destination type
    ''' DType, matching names exactly. For example, "ntext" into "nvarchar" gives True, while
    ''' "image" into "nvarchar" gives False.
    ''' </summary>
    Public Function FieldsTypeMatch(ByVal SType As String, ByVal DType As String) As Boolean
        Dim Result As Boolean = False
        Select Case DType
            '------------------------------ Dang nhi phan
            Case "binary", "varbinary"
                Select Case SType
                    Case "float", "real", "ntext", "text"
                        Result = False
                    Case Else
                        Result = True
                End Select
                '------------------------------ Dang chuoi
            Case "char", "varchar"
                ' char and varchar destinations accept every source type.
                Result = True
                '------------------------------ Dang so hoc
            Case "datetime", "decimal", "tinyint", "smallint", "int", "money", "bit", _
                 "numeric", "smalldatetime", "smallmoney"
                Select Case SType
                    Case "uniqueidentifier", "image", "ntext", "text"
                        Result = False
                    Case Else
                        Result = True
                End Select
                '------------------------------- Dang so thuc
            Case "float", "real"
                Select Case SType
                    Case "uniqueidentifier", "image", "ntext", "text"
                        Result = False
                    Case Else
                        Result = True
                End Select
                '------------------------------------ Dang timestamp
            Case "timestamp"
                Select Case SType
                    Case "nchar", "nvarchar", "uniqueidentifier", "float", "real", "ntext", "text"
                        Result = False
                    Case Else
                        Result = True
                End Select
                '------------------------------------ Dang image
            Case "image"
                Select Case SType
                    Case "binary", "varbinary", "timestamp"
                        Result = True
                    Case Else
                        Result = False
                End Select
                '------------------------------------ Dang text
            Case "nchar", "nvarchar"
                Select Case SType
                    Case "image"
                        Result = False
                    Case Else
                        Result = True
                End Select
                '------------------------------------dang text
            Case "ntext", "text"
                Select Case SType
                    Case "char", "varchar", "nchar", "nvarchar"
                        Result = True
                    Case Else
                        Result = False
                End Select
                '------------------------------------ GUID
            Case "uniqueidentifier"
                Select Case SType
                    Case "binary", "varbinary", "char", "varchar", "nchar", "nvarchar"
                        Result = True
                    Case Else
                        Result = False
                End Select
            ' Any destination not named above, such as bigint, leaves Result False.
            Case Else
        End Select
        Return Result
    End Function
    ''' <summary>
    ''' Maps a numeric type code to a descriptive name. Codes not listed return "".
    ''' </summary>
    Public Function DispDBType(ByVal DataType As Long) As String
        Dim DType As String = ""
        Select Case DataType

            Case 0
                DType = "empty"
            Case 16
                DType = "tinyint"
            Case 2
                DType = "smallint"
            Case 3
                DType = "integer"
            Case 20
                DType = "bigint"
            Case 17
                DType = "unsignedtinyint"
            Case 18
                DType = "unsignedsmallint"
            Case 19
                DType = "unsignedint"
            Case 21
                DType = "unsignedbigint"
            Case 128
                DType = "binary"
            Case 129
                DType = "char"
            Case 130
                DType = "wchar"
            Case 14
                DType = "decimal"
            Case 131
                DType = "numeric"
            Case 132
                DType = "userdefined"
            Case 6
                DType = "currency"
            Case 4
                DType = "single"
            Case 5
                DType = "double"
            Case 11
                DType = "boolean"
            Case 10
                DType = "error"
            Case 12
                DType = "variant"
            Case 9
                DType = "idispatch"
            Case 13
                DType = "iunknown"
            Case 72
                DType = "guid"
            Case 133
                DType = "dbdate"
            Case 134
                DType = "dbtime"
            Case 135
                DType = "timestamp"
            Case 7
                DType = "date"
            Case 8
                DType = "bstr"
            Case 136
                DType = "chapter"
            Case 200
                DType = "varchar"
            Case 201
                DType = "longvarchar"
            Case 202
                DType = "varwchar"
            Case 203
                DType = "longvarwchar"
            Case 204
                DType = "varbinary"
            Case 205
                DType = "longvarbinary"
            Case Else

        End Select
        Return DType
    End Function
    ''' <summary>
    ''' Maps the codes with SQL Server equivalents directly and delegates every other code to
    ''' DispDBType. For example, 20 yields "bigint" through the fallback.
    ''' </summary>
    Public Function SQLDispType(ByVal DataType As Long) As String
        Select Case DataType
            Case Is = 128
                Return "binary"
            Case Is = 11
                Return "bit"
            Case Is = 129
                Return "char"
            Case Is = 135
                Return "datetime"
            Case Is = 131
                Return "decimal"
            Case Is = 5
                Return "float"
            Case Is = 3
                Return "int"
            Case Is = 6
                Return "money"
            Case Is = 130
                Return "nchar"
            Case Is = 4
                Return "real"
            Case Is = 2
                Return "smallint"
            ' Code 17 yields "tinyint" here, whereas DispDBType names 16 "tinyint" and 17
            ' "unsignedtinyint".
            Case Is = 17
                Return "tinyint"
            Case Is = 72
                Return "uniqueidentifier"
            Case Is = 205
                Return "image"
            Case Is = 203
                Return "ntext"
            Case Is = 202
                Return "nvarchar"
            Case Is = 201
                Return "text"
            Case Is = 204
                Return "varbinary"
            Case Is = 200
                Return "varchar"
            Case Else
                Return DispDBType(DataType)
        End Select
    End Function
    ''' <summary>
    ''' Produces the names that SQLTypeMatch expects and defers to DispDBType for codes without one.
    ''' </summary>
    Public Function AccDispType(ByVal DataType As Long) As String
        ' Every branch below overwrites this starting value, so the code number itself is never
        ' returned.
        Dim DType As String = DataType
        Select Case DataType
            Case Is = 17
                DType = "byte"
            Case Is = 2
                DType = "integer"
            Case Is = 3
                DType = "long"
            Case Is = 4
                DType = "single"
            Case Is = 5
                DType = "double"
            Case Is = 72
                DType = "guid"
            Case Is = 131
                DType = "decimal"
            Case Is = 11
                DType = "yesno"
            Case Is = 6
                DType = "currency"
            Case Is = 7
                DType = "datetime"
            Case Is = 202
                DType = "text"
            Case Is = 205
                DType = "image"
            Case Is = 203
                DType = "memo"
            ' Both 203 and 201 map to "memo", so the two codes cannot be told apart from the
            ' result.
            Case 201
                DType = "memo"
            Case Else
                DType = DispDBType(DataType)
        End Select
        Return DType
    End Function
End Module
