' Stand-in for Crystal Reports for .NET, CrystalDecisions.CrystalReports.Engine (the report engine): not a renderer; a print writes the report's name, its parameters and the rows of the tables it was given, as text, to the folder named by STANDIN_OUTPUT_DIR.
Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' A report. The program's report classes (rpt…) inherit it; its name is the class name, or the
    ''' subreport name for a report opened with OpenSubreport.
    ''' </summary>
    Public Class ReportDocument
        Private ReadOnly mName As String
        Private ReadOnly mDatabase As New Database
        Private ReadOnly mDataDefinition As New DataDefinition
        Private ReadOnly mSubreports As New Subreports

        Public Sub New()
            mName = Me.GetType().Name
        End Sub

        Friend Sub New(ByVal name As String)
            mName = name
        End Sub

        Friend ReadOnly Property ReportName() As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property Database() As Database
            Get
                Return mDatabase
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

        Public ReadOnly Property Subreports() As Subreports
            Get
                Return mSubreports
            End Get
        End Property

        ''' <summary>Gives the report its first table.</summary>
        Public Sub SetDataSource(ByVal dataTable As DataTable)
            mDatabase.Tables(0).SetDataSource(dataTable)
        End Sub

        ''' <summary>The subreport of that name; the same one on every call.</summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            Return mSubreports.Open(subreportName)
        End Function

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            WriteOut("PrintToPrinter copies=" & nCopies & " collated=" & collated & " pages=" & startPageN & "-" & endPageN)
        End Sub

        ''' <summary>Close and Dispose release nothing: the stand-in holds no report file or engine.</summary>
        Public Sub Close()
        End Sub

        Public Sub Dispose()
        End Sub

        ''' <summary>
        ''' Writes one text file: a "print:" line saying how it was printed, then the report, its
        ''' parameters, its tables and its subreports (see AppendTo).
        ''' </summary>
        Friend Sub WriteOut(ByVal how As String)
            Dim text As New StringBuilder
            text.Append("print: ").Append(how).Append(vbLf)
            AppendTo(text, "report")
            Dim folder As String = Environment.GetEnvironmentVariable("STANDIN_OUTPUT_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "standin-output")
            Directory.CreateDirectory(folder)
            Dim fileName As String = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff", CultureInfo.InvariantCulture) & "-" &
                Threading.Interlocked.Increment(mPrintCount).ToString("D4") & "-" & mName & ".txt"
            File.WriteAllText(Path.Combine(folder, fileName), text.ToString(), New UTF8Encoding(False))
        End Sub

        Private Shared mPrintCount As Integer

        ''' <summary>
        ''' One line per item: "report: name" (or "subreport: name"), "parameter name: value" in the
        ''' order the parameters were first reached, then for each table that was given data
        ''' "table i: TableName", "columns: …" and one "row: …" per row, values separated by tabs;
        ''' then each subreport the same way.
        ''' </summary>
        Private Sub AppendTo(ByVal text As StringBuilder, ByVal kind As String)
            text.Append(kind).Append(": ").Append(mName).Append(vbLf)
            For Each field As ParameterFieldDefinition In mDataDefinition.ParameterFields.List
                text.Append("parameter ").Append(field.Name).Append(": ").Append(Escape(field.CurrentValue)).Append(vbLf)
            Next
            For i As Integer = 0 To mDatabase.Tables.List.Count - 1
                Dim source As DataTable = mDatabase.Tables.List(i).Source
                If source Is Nothing Then Continue For
                text.Append("table ").Append(i).Append(": ").Append(source.TableName).Append(vbLf)
                Dim names As New List(Of String)
                For Each column As DataColumn In source.Columns
                    names.Add(Escape(column.ColumnName))
                Next
                text.Append("columns: ").Append(String.Join(vbTab, names)).Append(vbLf)
                For Each row As DataRow In source.Rows
                    If row.RowState = DataRowState.Deleted Then Continue For
                    Dim values As New List(Of String)
                    For Each value As Object In row.ItemArray
                        values.Add(Escape(value))
                    Next
                    text.Append("row: ").Append(String.Join(vbTab, values)).Append(vbLf)
                Next
            Next
            For Each subreport As ReportDocument In mSubreports.List
                subreport.AppendTo(text, "subreport")
            Next
        End Sub

        ''' <summary>The value as invariant text; backslash, tab, CR and LF written as \\, \t, \r, \n.</summary>
        Private Shared Function Escape(ByVal value As Object) As String
            Return Convert.ToString(value, CultureInfo.InvariantCulture).Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
        End Function
    End Class

    Public Class Database
        Private ReadOnly mTables As New Tables

        Public ReadOnly Property Tables() As Tables
            Get
                Return mTables
            End Get
        End Property
    End Class

    ''' <summary>The report's tables by position; a position is there as soon as it is reached.</summary>
    Public Class Tables
        Friend ReadOnly List As New List(Of Table)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                While List.Count <= index
                    List.Add(New Table)
                End While
                Return List(index)
            End Get
        End Property
    End Class

    Public Class Table
        Friend Source As DataTable

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            Source = dataTable
        End Sub
    End Class

    Public Class DataDefinition
        Private ReadOnly mParameterFields As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions
            Get
                Return mParameterFields
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The report's parameters. There is no layout, so any name is accepted: a parameter is there
    ''' once reached, by name (any case), or by position, which is then its name ("#4").
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Friend ReadOnly List As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                For Each field As ParameterFieldDefinition In List
                    If String.Equals(field.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return field
                Next
                Dim added As New ParameterFieldDefinition(fieldName)
                List.Add(added)
                Return added
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return Item("#" & index)
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Friend ReadOnly Name As String
        Friend CurrentValue As Object

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        ''' <summary>
        ''' Takes the value of the last entry as it is now (the program reuses one value object and
        ''' one collection for all parameters); an empty collection clears the value.
        ''' </summary>
        Public Sub ApplyCurrentValues(ByVal currentValues As ParameterValues)
            CurrentValue = currentValues.LastValue()
        End Sub
    End Class

    Public Class Subreports
        Friend ReadOnly List As New List(Of ReportDocument)

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        Friend Function Open(ByVal subreportName As String) As ReportDocument
            For Each subreport As ReportDocument In List
                If subreport.ReportName = subreportName Then Return subreport
            Next
            Dim added As New ReportDocument(subreportName)
            List.Add(added)
            Return added
        End Function
    End Class

End Namespace
