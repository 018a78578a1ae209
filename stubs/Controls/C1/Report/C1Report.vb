' Stands in for C1.C1Report.C1Report (ComponentOne Reports), a report renderer. This stand-in
' has no layout engine: it keeps the report's fields and sections and makes a Document whose
' pages list, as plain text, the header fields, then each data row's detail field values, then
' the footer fields and any subreports.
'
' Load reads a report definition from XML of this shape (Section is the SectionTypeEnum index,
' Calculated fields hold expressions such as  Ho_ten  or  "Lớp: " & Ten_lop ; a field's
' Subreport names another Report of the same document, loaded as the field's Subreport):
'   <Reports><Report><Name>...</Name>
'     <Fields><Field><Name>Tieu_de1</Name><Section>3</Section><Text>...</Text>
'       <Calculated>0</Calculated><Left>0</Left><Top>0</Top><Width>0</Width><Height>0</Height>
'       <Subreport>name of another Report</Subreport>
'     </Field>...</Fields></Report>...</Reports>
Imports System.ComponentModel
Imports System.Xml

Namespace C1.C1Report

    Public Class C1Report
        Inherits Component
        Implements ISupportInitialize

        Private mReportDefinition As String
        Private mDocument As ReportDocument

        Public Sub New()
            Sections = New SectionCollection(Me)
            Fields = New FieldCollection(Me, -1)
        End Sub

        Friend ReadOnly Property AllFields As New List(Of Field)

        Public Property ReportName As String = ""
        Public ReadOnly Property Fields As FieldCollection
        Public ReadOnly Property Sections As SectionCollection
        Public ReadOnly Property DataSource As New DataSource

        ''' <summary>The XML of the report definition; setting it loads the first report it holds.</summary>
        Public Property ReportDefinition As String
            Get
                Return mReportDefinition
            End Get
            Set(ByVal value As String)
                mReportDefinition = value
                If String.IsNullOrEmpty(value) Then Return
                Dim doc As New XmlDocument
                doc.XmlResolver = Nothing
                doc.LoadXml(value)
                Dim node As XmlNode = doc.SelectSingleNode("//Report")
                If node IsNot Nothing Then LoadReport(node)
            End Set
        End Property

        ''' <summary>The pages of the report with its current data, printable and shown by the preview.</summary>
        Public ReadOnly Property Document As System.Drawing.Printing.PrintDocument
            Get
                If mDocument Is Nothing Then mDocument = New ReportDocument(Me)
                mDocument.DocumentName = ReportName
                Return mDocument
            End Get
        End Property

        ''' <summary>Loads the report named reportName from a document holding report definitions.</summary>
        Public Sub Load(ByVal doc As XmlDocument, ByVal reportName As String)
            For Each node As XmlNode In doc.SelectNodes("//Report")
                Dim n As XmlNode = node.SelectSingleNode("Name")
                If n IsNot Nothing AndAlso String.Equals(n.InnerText.Trim(), reportName, StringComparison.OrdinalIgnoreCase) Then
                    LoadReport(node)
                    Return
                End If
            Next
            Throw New ArgumentException("Report '" & reportName & "' not found in the report definition.")
        End Sub

        Private Sub LoadReport(ByVal node As XmlNode)
            AllFields.Clear()
            ReportName = Child(node, "Name", ReportName)
            For Each sn As XmlNode In node.SelectNodes("Sections/Section")
                Dim i As Integer = CInt(Val(Child(sn, "Type", "-1")))
                If i >= 0 AndAlso i < Sections.Count Then
                    Sections(i).Height = Val(Child(sn, "Height", "300"))
                    Sections(i).Visible = Child(sn, "Visible", "-1") <> "0"
                End If
            Next
            For Each fn As XmlNode In node.SelectNodes("Fields/Field")
                Dim f As New Field(Child(fn, "Name", ""), CInt(Val(Child(fn, "Section", "0"))))
                f.Text = Child(fn, "Text", "")
                Dim calc As String = Child(fn, "Calculated", "0").ToLowerInvariant()
                f.Calculated = (calc = "-1" OrElse calc = "1" OrElse calc = "true")
                f.Left = Val(Child(fn, "Left", "0"))
                f.Top = Val(Child(fn, "Top", "0"))
                f.Width = Val(Child(fn, "Width", "0"))
                f.Height = Val(Child(fn, "Height", "0"))
                f.Visible = Child(fn, "Visible", "-1") <> "0"
                Dim subName As String = Child(fn, "Subreport", "")
                If subName <> "" Then
                    f.Subreport = New C1Report
                    f.Subreport.Load(fn.OwnerDocument, subName)
                End If
                AllFields.Add(f)
            Next
        End Sub

        Private Shared Function Child(ByVal node As XmlNode, ByVal name As String, ByVal def As String) As String
            Dim c As XmlNode = node.SelectSingleNode(name)
            Return If(c Is Nothing, def, c.InnerText)
        End Function

#Region "Text of the pages"
        ''' <summary>The value of a field for a data row (or with no row: its text, or the first row's value).</summary>
        Friend Function FieldValue(ByVal f As Field, ByVal row As DataRowView) As String
            If Not f.Calculated Then Return If(f.Text, "")
            If row Is Nothing Then
                Dim rows As List(Of DataRowView) = DataSource.Rows()
                If rows.Count = 0 Then Return ""
                row = rows(0)
            End If
            Dim sb As New System.Text.StringBuilder
            For Each term As String In SplitTerms(If(f.Text, ""))
                Dim t As String = term.Trim()
                If t.Length >= 2 AndAlso t.StartsWith("""") AndAlso t.EndsWith("""") Then
                    sb.Append(t.Substring(1, t.Length - 2).Replace("""""", """"))
                Else
                    Dim col As String = t.Trim("["c, "]"c)
                    If row.DataView.Table.Columns.Contains(col) Then
                        Dim v As Object = row(col)
                        sb.Append(If(IsDBNull(v), "", Convert.ToString(v)))
                    Else
                        sb.Append(t)
                    End If
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Splits an expression at the &amp; signs that are not inside quotes.</summary>
        Private Shared Function SplitTerms(ByVal expr As String) As List(Of String)
            Dim terms As New List(Of String)
            Dim cur As New System.Text.StringBuilder
            Dim quoted As Boolean = False
            For Each ch As Char In expr
                If ch = """"c Then quoted = Not quoted
                If ch = "&"c AndAlso Not quoted Then
                    terms.Add(cur.ToString())
                    cur.Clear()
                Else
                    cur.Append(ch)
                End If
            Next
            terms.Add(cur.ToString())
            Return terms
        End Function

        ''' <summary>The fields of a section that show text, top to bottom, left to right.</summary>
        Private Function SectionFields(ByVal section As SectionTypeEnum) As List(Of Field)
            Return AllFields.Where(Function(f) f.Section = CInt(section) AndAlso f.Visible AndAlso f.Subreport Is Nothing) _
                            .OrderBy(Function(f) f.Top).ThenBy(Function(f) f.Left).ToList()
        End Function

        ''' <summary>The lines of fields in one band: fields at the same Top share a line.</summary>
        Private Sub AddBandLines(ByVal lines As List(Of ReportLine), ByVal section As SectionTypeEnum, ByVal bold As Boolean)
            Dim lastTop As Double = Double.NaN
            Dim line As String = Nothing
            For Each f As Field In SectionFields(section)
                Dim text As String = FieldValue(f, Nothing).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Trim()
                If text = "" Then Continue For
                If line IsNot Nothing AndAlso f.Top = lastTop Then
                    line &= "   " & text
                Else
                    If line IsNot Nothing Then lines.Add(New ReportLine(line, bold))
                    line = text
                    lastTop = f.Top
                End If
            Next
            If line IsNot Nothing Then lines.Add(New ReportLine(line, bold))
        End Sub

        ''' <summary>
        ''' Every line of the report: header and page-header fields, one line per data row with the
        ''' detail fields' values (all columns when the detail has no fields), footer fields, then
        ''' each subreport's lines.
        ''' </summary>
        Friend Function RenderLines() As List(Of ReportLine)
            Dim lines As New List(Of ReportLine)
            AddBandLines(lines, SectionTypeEnum.Header, True)
            AddBandLines(lines, SectionTypeEnum.PageHeader, True)
            Dim detail As List(Of Field) = SectionFields(SectionTypeEnum.Detail).OrderBy(Function(f) f.Left).ToList()
            For Each row As DataRowView In DataSource.Rows()
                Dim values As IEnumerable(Of String)
                If detail.Count > 0 Then
                    values = detail.Select(Function(f) FieldValue(f, row))
                Else
                    values = row.Row.ItemArray.Select(Function(v) If(IsDBNull(v), "", Convert.ToString(v)))
                End If
                lines.Add(New ReportLine(String.Join(" | ", values.Where(Function(v) v <> "")), False))
            Next
            AddBandLines(lines, SectionTypeEnum.Footer, False)
            AddBandLines(lines, SectionTypeEnum.PageFooter, False)
            For Each f As Field In AllFields.Where(Function(x) x.Subreport IsNot Nothing)
                lines.Add(New ReportLine("", False))
                lines.AddRange(f.Subreport.RenderLines())
            Next
            Return lines
        End Function
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
