' Stand-in for the Excel host program (there is no COM and no Excel here): only the members
' FrmGet.PrintDataGridView and FrmSaveData.ToExcel / SavetoE call. It keeps the cells it is given and
' writes them into the workbook file on Save / SaveAs as plain tab-separated text; Open reads such
' a file (the copied Mode.xls template) back into the first sheet.
Namespace Global.Excel
    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks

        ''' <summary>
        ''' Excel's Quit ends the Excel application; here it only drops the workbook list and writes
        ''' no file.
        ''' </summary>
        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly Books As New List(Of Workbook)

        ''' <summary>
        ''' Excel opens a real workbook file; this reads the file only as tab-separated text lines
        ''' into sheet 1.
        ''' </summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim Lines As String() = IO.File.ReadAllLines(Filename)
            Dim Book As Workbook = Add()
            Book.FullName = Filename
            For r As Integer = 0 To Lines.Length - 1
                Dim Cols As String() = Lines(r).Split(CChar(vbTab))
                For c As Integer = 0 To Cols.Length - 1
                    If Cols(c) <> "" Then Book.Worksheets(1).Cells.Store(r + 1, c + 1, Cols(c))
                Next
            Next
            Return Book
        End Function

        Public Function Add() As Workbook
            Dim Book As New Workbook
            Book.Worksheets.Add()
            Books.Add(Book)
            Return Book
        End Function

        Public Sub Close()
            Books.Clear()
        End Sub
    End Class

    Public Class Workbook
        Public FullName As String
        Public ReadOnly Worksheets As New Sheets

        Public Sub Save()
            SaveAs(FullName)
        End Sub

        ''' <summary>
        ''' Excel writes a workbook in the format that fits the file name; this writes every sheet's
        ''' cells as UTF-8 tab-separated lines, one sheet after another.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As String)
            FullName = Filename
            Dim Text As New System.Text.StringBuilder
            For Each Sheet As Worksheet In Worksheets.Items
                Text.Append(Sheet.Cells.ToText())
            Next
            IO.File.WriteAllText(Filename, Text.ToString(), System.Text.Encoding.UTF8)
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Worksheet
            Get
                Return Items(Index - 1)
            End Get
        End Property

        Public Function Add() As Worksheet
            Dim Sheet As New Worksheet
            Items.Insert(0, Sheet)
            Return Sheet
        End Function
    End Class

    Public Class Worksheet
        Public ReadOnly Cells As New Range

        ''' <summary>
        ''' The body is empty here, whereas in Excel Activate makes this sheet the active one.
        ''' </summary>
        Public Sub Activate()
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Values As New Dictionary(Of Integer, Dictionary(Of Integer, Object))

        Default Public Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                If Values.ContainsKey(RowIndex) AndAlso Values(RowIndex).ContainsKey(ColumnIndex) Then Return Values(RowIndex)(ColumnIndex)
                Return Nothing
            End Get
            Set(ByVal value As Object)
                ' As in Excel, a leading apostrophe only marks the entry as text.
                If TypeOf value Is String AndAlso CStr(value).StartsWith("'") Then value = CStr(value).Substring(1)
                Store(RowIndex, ColumnIndex, value)
            End Set
        End Property

        Friend Sub Store(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer, ByVal Value As Object)
            If Not Values.ContainsKey(RowIndex) Then Values(RowIndex) = New Dictionary(Of Integer, Object)
            Values(RowIndex)(ColumnIndex) = Value
        End Sub

        ''' <summary>Copies a grid's rows (no headers, as with a recordset) from the first cell on.</summary>
        Public Sub CopyFromRecordset(ByVal Data As DataGridView)
            For c As Integer = 0 To Data.ColumnCount - 1
                For r As Integer = 0 To Data.Rows.Count - 1
                    If Not Data.Rows(r).IsNewRow Then Item(r + 1, c + 1) = Data.Rows(r).Cells(c).Value
                Next
            Next
        End Sub

        Friend Function ToText() As String
            Dim Text As New System.Text.StringBuilder
            If Values.Count = 0 Then Return ""
            Dim LastRow As Integer = Values.Keys.Max()
            For r As Integer = 1 To LastRow
                Dim Cols As New List(Of String)
                If Values.ContainsKey(r) Then
                    For c As Integer = 1 To Values(r).Keys.Max()
                        Cols.Add(If(Item(r, c) Is Nothing, "", Item(r, c).ToString()))
                    Next
                End If
                Text.Append(String.Join(vbTab, Cols)).Append(vbCrLf)
            Next
            Return Text.ToString()
        End Function
    End Class
End Namespace
