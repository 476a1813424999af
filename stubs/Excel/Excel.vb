' Stand-in for Excel's interop assembly (Microsoft.Office.Interop.Excel.dll). Excel is a host
' program that is not to be had here, so this keeps what a program writes into its sheets, and
' when the program makes the application visible, where Excel would show the sheets, it prints
' each filled cell to standard output: its address, value, fill colour and comment.
' A range here is one cell: the program only asks for ranges whose two ends are the same cell.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Workbooks As New Workbooks
        Private ReadOnly columns As New Dictionary(Of String, Range)

        ''' <summary>
        ''' Unlike Excel, where Application.Range addresses the active sheet, these cells belong to
        ''' no worksheet, so what is written through them is never printed.
        ''' </summary>
        Public Function Range(ByVal address As String) As Range
            If Not columns.ContainsKey(address) Then columns(address) = New Range
            Return columns(address)
        End Function

        Public WriteOnly Property Visible() As Boolean
            Set(ByVal value As Boolean)
                If Not value Then Exit Property
                For Each wb As Workbook In Workbooks.Items
                    For Each sheet As Worksheet In wb.Worksheets.Items
                        Console.WriteLine("[" & sheet.Name & "]")
                        For Each cell As KeyValuePair(Of String, Range) In sheet.CellsByAddress
                            Console.WriteLine(cell.Key & vbTab & cell.Value.Describe())
                        Next
                    Next
                Next
            End Set
        End Property

        Public Sub Quit()
            Workbooks.Items.Clear()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim wb As New Workbook
            Items.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Worksheets As New Sheets

        ''' <summary>
        ''' SaveChanges is ignored and nothing is saved, unlike Excel, which saves the workbook when
        ''' it is True.
        ''' </summary>
        Public Sub Close(ByVal SaveChanges As Boolean)
            Worksheets.Items.Clear()
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        ''' <summary>
        ''' The sheet is appended after the others, where Excel inserts a new sheet before the
        ''' active one.
        ''' </summary>
        Public Function Add() As Worksheet
            Dim sheet As New Worksheet
            Items.Add(sheet)
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Public Name As String
        Friend ReadOnly CellsByAddress As New SortedDictionary(Of String, Range)(New AddressOrder)

        Public Function Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Dim address As String = ColumnName(ColumnIndex) & RowIndex
            If Not CellsByAddress.ContainsKey(address) Then CellsByAddress(address) = New Range
            Return CellsByAddress(address)
        End Function

        Public Function Range(ByVal Cell1 As Range, ByVal Cell2 As Range) As Range
            Return Cell1
        End Function

        Private Shared Function ColumnName(ByVal column As Integer) As String
            ColumnName = ""
            Do While column > 0
                ColumnName = ChrW(AscW("A"c) + (column - 1) Mod 26) & ColumnName
                column = (column - 1) \ 26
            Loop
        End Function
    End Class

    ' Orders addresses by row, then by column: A2, B2, ..., AA2, A3.
    Friend Class AddressOrder
        Implements IComparer(Of String)

        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
            Dim lx As Integer = x.IndexOfAny("0123456789".ToCharArray)
            Dim ly As Integer = y.IndexOfAny("0123456789".ToCharArray)
            Dim byRow As Integer = CInt(x.Substring(lx)).CompareTo(CInt(y.Substring(ly)))
            If byRow <> 0 Then Return byRow
            If lx <> ly Then Return lx.CompareTo(ly)
            Return String.CompareOrdinal(x, y)
        End Function
    End Class

    Public Class Range
        Public Value As Object
        Public ColumnWidth As Object
        Public ReadOnly Interior As New Interior
        Private cellComment As Comment

        Public Function AddComment() As Comment
            cellComment = New Comment
            Return cellComment
        End Function

        Public ReadOnly Property Comment() As Comment
            Get
                Return cellComment
            End Get
        End Property

        Friend Function Describe() As String
            Describe = "value=" & Convert.ToString(Value)
            If Interior.Color IsNot Nothing Then
                Dim c As Integer = CInt(Interior.Color)
                Describe &= vbTab & "fill=" & (c And &HFF) & "," & ((c >> 8) And &HFF) & "," & ((c >> 16) And &HFF)
            End If
            If cellComment IsNot Nothing Then Describe &= vbTab & "comment=" & cellComment.Content
        End Function
    End Class

    Public Class Interior
        Public Color As Object
    End Class

    Public Class Comment
        Public Visible As Boolean
        Friend Content As String

        Public Sub Text(ByVal Text As String)
            Content = Text
        End Sub
    End Class
End Namespace
