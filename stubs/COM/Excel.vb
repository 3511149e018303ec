' Stand-in for Excel's COM server ("Excel.Application", created by CreateObject): writes a real .xls through NPOI.
' Usage: <Compile Include="..\..\stubs\COM\Excel.vb" Link="stubs\COM\Excel.vb" /> and <PackageReference Include="NPOI" Version="2.7.2" />.
'   Import items it needs: System.Collections.Generic, NPOI.HSSF.UserModel, NPOI.SS.UserModel.
' Only what the programs call: Visible, Workbooks.Add, Sheets(i), Rows(i).Font.Size/.Bold, Cells(r, c) = v, Columns.AutoFit, SaveAs, Quit.

Namespace Global.Excel

    <Runtime.InteropServices.ComVisible(True), Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Empty body: the real Quit shuts down the Excel process, while here nothing happens.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly m_Sheets As New List(Of Worksheet)

        Public ReadOnly Property Sheets(ByVal index As Object) As Worksheet
            Get
                ' Unlike Excel, which raises an error for an index past the existing sheets, this
                ' creates blank sheets up to the index, so Sheets(3) on a new book gives three.
                While m_Sheets.Count < CInt(index)
                    m_Sheets.Add(New Worksheet(Me))
                End While
                Return m_Sheets(CInt(index) - 1)
            End Get
        End Property

        ''' <summary>
        ''' Always writes the .xls format through NPOI, whatever the extension, and silently
        ''' overwrites an existing file; Excel by default asks before replacing one.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As Object)
            Dim wb As New HSSFWorkbook
            If m_Sheets.Count = 0 Then m_Sheets.Add(New Worksheet(Me))
            For i As Integer = 0 To m_Sheets.Count - 1
                m_Sheets(i).Fill(wb, wb.CreateSheet("Sheet" & (i + 1)))
            Next
            Dim p As String = CStr(Filename)
            If IO.Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\", "/")
            Using fs As New IO.FileStream(p, IO.FileMode.Create)
                wb.Write(fs)
            End Using
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_Book As Workbook
        Friend ReadOnly Values As New Dictionary(Of Integer, Dictionary(Of Integer, Object))
        Friend ReadOnly RowFonts As New Dictionary(Of Integer, Font)
        Private m_Columns As Columns

        Friend Sub New(ByVal book As Workbook)
            m_Book = book
        End Sub

        Public ReadOnly Property Rows(ByVal index As Object) As Range
            Get
                Return New Range(Me, CInt(index))
            End Get
        End Property

        ''' <summary>
        ''' The getter returns the stored value itself, not a Range object as in Excel.
        ''' </summary>
        Public Property Cells(ByVal row As Object, ByVal col As Object) As Object
            Get
                Dim r As Dictionary(Of Integer, Object) = Nothing
                If Values.TryGetValue(CInt(row), r) AndAlso r.ContainsKey(CInt(col)) Then Return r(CInt(col))
                Return Nothing
            End Get
            Set(ByVal value As Object)
                If Not Values.ContainsKey(CInt(row)) Then Values(CInt(row)) = New Dictionary(Of Integer, Object)
                Values(CInt(row))(CInt(col)) = value
            End Set
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                If m_Columns Is Nothing Then m_Columns = New Columns
                Return m_Columns
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As Object)
            m_Book.SaveAs(Filename)
        End Sub

        Friend Sub Fill(ByVal wb As HSSFWorkbook, ByVal sh As ISheet)
            Dim maxCol As Integer = 0
            For Each r As KeyValuePair(Of Integer, Dictionary(Of Integer, Object)) In Values
                Dim row As IRow = sh.CreateRow(r.Key - 1)
                Dim style As ICellStyle = Nothing
                Dim f As Font = Nothing
                If RowFonts.TryGetValue(r.Key, f) Then
                    Dim nf As IFont = wb.CreateFont()
                    If f.Size > 0 Then nf.FontHeightInPoints = f.Size
                    nf.IsBold = f.Bold
                    style = wb.CreateCellStyle()
                    style.SetFont(nf)
                End If
                For Each c As KeyValuePair(Of Integer, Object) In r.Value
                    Dim cell As ICell = row.CreateCell(c.Key - 1)
                    If TypeOf c.Value Is Double OrElse TypeOf c.Value Is Integer OrElse TypeOf c.Value Is Long OrElse TypeOf c.Value Is Decimal OrElse TypeOf c.Value Is Single Then
                        cell.SetCellValue(CDbl(c.Value))
                    ElseIf c.Value IsNot Nothing Then
                        cell.SetCellValue(CStr(c.Value))
                    End If
                    If style IsNot Nothing Then cell.CellStyle = style
                    maxCol = Math.Max(maxCol, c.Key)
                Next
            Next
            If m_Columns IsNot Nothing AndAlso m_Columns.Fit Then
                For i As Integer = 0 To maxCol - 1
                    sh.AutoSizeColumn(i)
                Next
            End If
        End Sub
    End Class

    ' A row of a sheet (Rows(i)); its Cells(r, c) count from the row's first cell, as Excel's ranges do.
    Public Class Range
        Private ReadOnly m_Sheet As Worksheet
        Private ReadOnly m_Row As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer)
            m_Sheet = sheet
            m_Row = row
        End Sub

        Public ReadOnly Property Font As Font
            Get
                If Not m_Sheet.RowFonts.ContainsKey(m_Row) Then m_Sheet.RowFonts(m_Row) = New Font
                Return m_Sheet.RowFonts(m_Row)
            End Get
        End Property

        Public Property Cells(ByVal row As Object, ByVal col As Object) As Object
            Get
                Return m_Sheet.Cells(CInt(row) + m_Row - 1, col)
            End Get
            Set(ByVal value As Object)
                m_Sheet.Cells(CInt(row) + m_Row - 1, col) = value
            End Set
        End Property
    End Class

    Public Class Font
        Public Property Size As Double
        Public Property Bold As Boolean
    End Class

    Public Class Columns
        Friend Fit As Boolean

        Public Sub AutoFit()
            Fit = True
        End Sub
    End Class

End Namespace
