' Stands in for Microsoft.Office.Interop.Excel, the interop assembly through which the program
' drives Microsoft Excel, which this machine lacks. Only the members the program calls are here.
' Workbooks are read for real (values of the first sheet) with the ExcelDataReader package. An
' add-in (.xla) is only checked to exist: its macros cannot be run here, so Run, once an add-in
' holding them is open, writes one line naming the macro and its arguments to standard output
' and returns True.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlDirection
        xlDown = -4121
    End Enum

    ' What CreateObject("Excel.Application") makes; the program also handles it as _Application.
    <ProgId("Excel.Application")>
    Public Class Application
        Inherits _Application
    End Class

    Public Class _Application
        Friend mSelection As Range
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public Property SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Property Workbooks As New Workbooks()

        Public ReadOnly Property Application As _Application
            Get
                Return Me
            End Get
        End Property

        ' A cell of the first sheet of the workbook opened last, for example Range("A1").
        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Dim sAddress As String = CStr(Cell1).Replace("$", "").ToUpperInvariant()
                Dim iDigits As Integer = sAddress.IndexOfAny("0123456789".ToCharArray())
                Dim iColumn As Integer = 0
                If Workbooks.mBooks.Count = 0 Then Throw New COMException("No workbook is open.")
                If iDigits < 1 Then Throw New COMException("'" & CStr(Cell1) & "' is not a cell.")
                For Each c As Char In sAddress.Substring(0, iDigits)
                    iColumn = iColumn * 26 + (AscW(c) - AscW("A"c) + 1)
                Next
                Return New Range(Me, Workbooks.mBooks.Last(), CInt(sAddress.Substring(iDigits)), iColumn)
            End Get
        End Property

        Public ReadOnly Property Selection As Range
            Get
                Return mSelection
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Range
            Get
                Return mSelection
            End Get
        End Property

        ' A macro named "Module.Macro" is looked for in the open add-ins, as Excel looks for it in
        ' the open workbooks.
        Public Function Run(Macro As Object, ParamArray Args() As Object) As Object
            If Not Workbooks.mBooks.Any(Function(b) b.IsAddIn) Then
                Throw New COMException("Cannot run the macro '" & CStr(Macro) & "': no open workbook holds it.")
            End If
            Console.WriteLine(CStr(Macro) & "(" & String.Join(", ", Args.Select(Function(a) If(TypeOf a Is String, """" & CStr(a) & """", CStr(a)))) & ")")
            Return True
        End Function

        Public Sub Quit()
            Workbooks.mBooks.Clear()
            mSelection = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly mBooks As New List(Of Workbook)

        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing) As Workbook
            If Not File.Exists(Filename) Then Throw New COMException("'" & Filename & "' could not be found.")
            Dim wb As New Workbook(Me, Filename, TryCast(Password, String))
            mBooks.Add(wb)
            Return wb
        End Function

        ' By name (file name without its folder) or by number from 1.
        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    For Each wb As Workbook In mBooks
                        If String.Equals(wb.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return wb
                    Next
                ElseIf CInt(Index) >= 1 AndAlso CInt(Index) <= mBooks.Count Then
                    Return mBooks(CInt(Index) - 1)
                End If
                Throw New COMException("Subscript out of range", &H8002000B)
            End Get
        End Property
    End Class

    Public Class Workbook
        Friend ReadOnly Name As String
        Friend ReadOnly IsAddIn As Boolean
        Friend ReadOnly Rows As New List(Of Object())
        Private ReadOnly mOwner As Workbooks

        Friend Sub New(owner As Workbooks, sFile As String, sPassword As String)
            mOwner = owner
            Name = sFile.Substring(sFile.LastIndexOfAny({"\"c, "/"c}) + 1)
            IsAddIn = Name.EndsWith(".xla", StringComparison.OrdinalIgnoreCase)
            If IsAddIn Then Return
            Using stream As FileStream = File.Open(sFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream, New ExcelReaderConfiguration With {.Password = sPassword})
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        For i As Integer = 0 To row.Length - 1
                            row(i) = reader.GetValue(i)
                        Next
                        Rows.Add(row)
                    End While
                End Using
            End Using
        End Sub

        Public Sub Close()
            mOwner.mBooks.Remove(Me)
        End Sub
    End Class

    Public Class Range
        Private Const LastRow As Integer = 65536 ' rows of an .xls sheet
        Private ReadOnly mApp As _Application
        Private ReadOnly mBook As Workbook
        Private ReadOnly mColumn As Integer
        Public ReadOnly Property Row As Integer

        Friend Sub New(app As _Application, book As Workbook, iRow As Integer, iColumn As Integer)
            mApp = app
            mBook = book
            Row = iRow
            mColumn = iColumn
        End Sub

        ' An empty cell gives Nothing.
        Public ReadOnly Property Value As Object
            Get
                Return CellValue(Row)
            End Get
        End Property

        Public Sub [Select]()
            mApp.mSelection = Me
        End Sub

        ' From a filled cell followed by a filled one, the last filled cell of that run; otherwise
        ' the next filled cell below, or the sheet's last row if there is none.
        Public Function [End](Direction As XlDirection) As Range
            Dim r As Integer = Row
            If CellValue(r) IsNot Nothing AndAlso CellValue(r + 1) IsNot Nothing Then
                Do While r < LastRow AndAlso CellValue(r + 1) IsNot Nothing
                    r += 1
                Loop
            Else
                Do While r < LastRow
                    r += 1
                    If CellValue(r) IsNot Nothing Then Exit Do
                Loop
            End If
            Return New Range(mApp, mBook, r, mColumn)
        End Function

        Private Function CellValue(iRow As Integer) As Object
            If iRow > mBook.Rows.Count OrElse mColumn > mBook.Rows(iRow - 1).Length Then Return Nothing
            Dim v As Object = mBook.Rows(iRow - 1)(mColumn - 1)
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse "".Equals(v) Then Return Nothing
            Return v
        End Function
    End Class

End Namespace
