' Stands in for C1.C1Report.Field: a text of a report section. A calculated field's Text is an
' expression over the data row's columns (names joined by & with "quoted" text); a field may
' hold a subreport. Position and look are kept; the stand-in's pages list the texts only.
Namespace C1.C1Report

    Public Class Field
        Friend Sub New(ByVal name As String, ByVal section As Integer)
            Me.Name = name
            Me.Section = section
        End Sub

        Public Property Name As String
        ''' <summary>The index of the field's section in the report's Sections.</summary>
        Public Property Section As Integer
        Public Property Text As String = ""
        Public Property Calculated As Boolean
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean
        Public Property Align As FieldAlignEnum
        Public Property BorderStyle As BorderStyleEnum
        Public Property BorderColor As Color = Color.Black
        Public Property LineSlant As LineSlantEnum
        Public Property LineWidth As Double
        Public Property TextDirection As TextDirectionEnum
        Public Property Subreport As C1Report
        Public ReadOnly Property Font As New FieldFont
    End Class

End Namespace
