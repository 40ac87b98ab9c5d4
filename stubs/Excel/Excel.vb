' Stand-in for Microsoft Excel driven through Microsoft.Office.Interop.Excel (no Excel, no COM): keeps the cells written and, once the application is shown, saves each sheet as CSV in the folder named by STANDIN_OUTPUT_DIR.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' The Excel application. Carries the ProgId "Excel.Application" so CreateObject("Excel.Application")
    ''' can find it. While it is visible, every sheet with cells is (re)written as CSV: at once when
    ''' it is shown, and after cells change, when the program's window has handled its pending
    ''' messages (Application.Idle), so a sheet filled in one click is written once, whole.
    ''' </summary>
    <Global.System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Private mVisible As Boolean
        Private mSavePending As Boolean
        Private ReadOnly mWorkbooks As New Workbooks(Me)

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If value Then Save()
            End Set
        End Property

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        Friend Sub CellsChanged()
            If Not mVisible OrElse mSavePending Then Exit Sub
            mSavePending = True
            AddHandler Global.System.Windows.Forms.Application.Idle, AddressOf SaveWhenIdle
        End Sub

        Private Sub SaveWhenIdle(ByVal sender As Object, ByVal e As EventArgs)
            RemoveHandler Global.System.Windows.Forms.Application.Idle, AddressOf SaveWhenIdle
            mSavePending = False
            Save()
        End Sub

        Private Sub Save()
            For Each book As Workbook In mWorkbooks.List
                For Each sheet As Worksheet In book.Worksheets.List
                    sheet.Save()
                Next
            Next
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly mApplication As Application
        Friend ReadOnly List As New List(Of Workbook)

        Friend Sub New(ByVal application As Application)
            mApplication = application
        End Sub

        Public Function Add() As Workbook
            Dim book As New Workbook(mApplication, List.Count + 1)
            List.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly mWorksheets As Sheets

        Friend Sub New(ByVal application As Application, ByVal number As Integer)
            mWorksheets = New Sheets(application, number)
        End Sub

        Public ReadOnly Property Worksheets() As Sheets
            Get
                Return mWorksheets
            End Get
        End Property
    End Class

    Public Class Sheets
        Private ReadOnly mApplication As Application
        Private ReadOnly mBookNumber As Integer
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(ByVal application As Application, ByVal bookNumber As Integer)
            mApplication = application
            mBookNumber = bookNumber
        End Sub

        ''' <summary>A new, empty worksheet (returned as Object, as Excel does).</summary>
        Public Function Add() As Object
            Dim sheet As New Worksheet(mApplication, "Book" & mBookNumber & "-Sheet" & (List.Count + 1))
            List.Add(sheet)
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly mApplication As Application
        Private ReadOnly mName As String
        Private ReadOnly mCells As New Dictionary(Of Integer, Dictionary(Of Integer, Object))
        Private mFileName As String
        Private Shared mSheetCount As Integer

        Friend Sub New(ByVal application As Application, ByVal name As String)
            mApplication = application
            mName = name
        End Sub

        ''' <summary>The cell at a 1-based row and column; Nothing when never written.</summary>
        Public Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                Dim row As Dictionary(Of Integer, Object) = Nothing
                Dim value As Object = Nothing
                If mCells.TryGetValue(RowIndex, row) AndAlso row.TryGetValue(ColumnIndex, value) Then Return value
                Return Nothing
            End Get
            Set(ByVal value As Object)
                Dim row As Dictionary(Of Integer, Object) = Nothing
                If Not mCells.TryGetValue(RowIndex, row) Then
                    row = New Dictionary(Of Integer, Object)
                    mCells.Add(RowIndex, row)
                End If
                row(ColumnIndex) = value
                mApplication.CellsChanged()
            End Set
        End Property

        ''' <summary>
        ''' Writes rows 1 to the last row written and columns 1 to the last column written as CSV
        ''' (UTF-8, comma-separated, invariant culture, quoted where needed), to one file per sheet
        ''' named "time-count-BookN-SheetM.csv". A sheet without cells is not written.
        ''' </summary>
        Friend Sub Save()
            If mCells.Count = 0 Then Exit Sub
            Dim lastRow As Integer = 0, lastColumn As Integer = 0
            For Each row As KeyValuePair(Of Integer, Dictionary(Of Integer, Object)) In mCells
                lastRow = Math.Max(lastRow, row.Key)
                For Each column As Integer In row.Value.Keys
                    lastColumn = Math.Max(lastColumn, column)
                Next
            Next
            Dim text As New StringBuilder
            For r As Integer = 1 To lastRow
                For c As Integer = 1 To lastColumn
                    If c > 1 Then text.Append(","c)
                    text.Append(CsvField(Cells(r, c)))
                Next
                text.Append(vbCrLf)
            Next
            If mFileName Is Nothing Then
                mFileName = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff", CultureInfo.InvariantCulture) & "-" &
                    Threading.Interlocked.Increment(mSheetCount).ToString("D4") & "-" & mName & ".csv"
            End If
            Dim folder As String = Environment.GetEnvironmentVariable("STANDIN_OUTPUT_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "standin-output")
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, mFileName), text.ToString(), New UTF8Encoding(False))
        End Sub

        Private Shared Function CsvField(ByVal value As Object) As String
            Dim field As String = Convert.ToString(value, CultureInfo.InvariantCulture)
            If field.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                field = """" & field.Replace("""", """""") & """"
            End If
            Return field
        End Function
    End Class

End Namespace
