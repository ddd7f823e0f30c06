' Stand-in for Excel (a host program, not rebuilt here): only the members the program's export calls.
' It keeps the cells it is given; when the application is made visible it writes each sheet as
' tab-separated text to a file in the temp folder and prints the file's path.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Private bVisible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                ' Making the application visible writes each sheet to a tab-separated file in the
                ' temp folder and prints its path here; Excel would show its window instead.
                If value Then
                    For Each book As Workbook In Workbooks.Items
                        For Each sheet As Worksheet In book.Sheets
                            Console.WriteLine(sheet.WriteText())
                        Next
                    Next
                End If
            End Set
        End Property

        Public Sub Quit()
            Workbooks.Items.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim book As New Workbook
            Items.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Sheets As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}

        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                ' Only a number is accepted here, so a sheet name fails in CInt, whereas Excel
                ' also takes the name.
                Return Sheets(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class PageSetup
        Public Property Orientation As XlPageOrientation = XlPageOrientation.xlPortrait
    End Class

    Public Class Worksheet
        Public Property Name As String
        Public ReadOnly Property PageSetup As New PageSetup
        Friend ReadOnly Values As New Dictionary(Of Long, Object)

        Public ReadOnly Property Cells As Excel.Range
            Get
                Return New Excel.Range(Me, 1, 1, Excel.Range.MaxIndex, Excel.Range.MaxIndex)
            End Get
        End Property

        Public ReadOnly Property Columns As Excel.Range
            Get
                Return Cells
            End Get
        End Property

        '"A1", "C1:E1", "M:M", "3:3" or two cells
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Excel.Range
            Get
                If Cell2 IsNot Nothing Then
                    Dim a As Excel.Range = If(TypeOf Cell1 Is Excel.Range, Cell1, Range(Cell1)), b As Excel.Range = If(TypeOf Cell2 Is Excel.Range, Cell2, Range(Cell2))
                    Return New Excel.Range(Me, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2))
                End If
                Dim parts() As String = CStr(Cell1).ToUpper().Split(":"c)
                Dim r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer
                ParseRef(parts(0), r1, c1)
                ParseRef(parts(parts.Length - 1), r2, c2)
                If r1 = 0 Then r1 = 1 : r2 = Excel.Range.MaxIndex
                If c1 = 0 Then c1 = 1 : c2 = Excel.Range.MaxIndex
                Return New Excel.Range(Me, r1, c1, r2, c2)
            End Get
        End Property

        Private Shared Sub ParseRef(ByVal s As String, ByRef r As Integer, ByRef c As Integer)
            r = 0 : c = 0
            For Each ch As Char In s
                ' A $ in a reference is read as a digit here, which gives a wrong row, while Excel
                ' accepts $A$1.
                If Char.IsLetter(ch) Then c = c * 26 + (AscW(ch) - AscW("A"c) + 1) Else r = r * 10 + (AscW(ch) - AscW("0"c))
            Next
        End Sub

        Friend Shared Function Key(ByVal r As Integer, ByVal c As Integer) As Long
            Return CLng(r) * 100000L + c
        End Function

        '行または列を削除して後ろを詰める
        Friend Sub DeleteCells(ByVal rng As Excel.Range)
            Dim moved As New Dictionary(Of Long, Object)
            ' A range that is not whole columns removes its whole rows here, while Excel deletes
            ' only the cells and shifts the ones after them.
            Dim byCol As Boolean = (rng.R1 = 1 AndAlso rng.R2 = Excel.Range.MaxIndex)
            For Each kv As KeyValuePair(Of Long, Object) In Values
                Dim r As Integer = CInt(kv.Key \ 100000L), c As Integer = CInt(kv.Key Mod 100000L)
                If byCol Then
                    If c >= rng.C1 AndAlso c <= rng.C2 Then Continue For
                    If c > rng.C2 Then c -= rng.C2 - rng.C1 + 1
                Else
                    If r >= rng.R1 AndAlso r <= rng.R2 Then Continue For
                    If r > rng.R2 Then r -= rng.R2 - rng.R1 + 1
                End If
                moved(Key(r, c)) = kv.Value
            Next
            Values.Clear()
            For Each kv As KeyValuePair(Of Long, Object) In moved
                Values(kv.Key) = kv.Value
            Next
        End Sub

        'シートをタブ区切りテキストで一時フォルダへ書き出し、そのパスを返す
        Friend Function WriteText() As String
            Dim maxR As Integer = 0, maxC As Integer = 0
            For Each k As Long In Values.Keys
                maxR = Math.Max(maxR, CInt(k \ 100000L))
                maxC = Math.Max(maxC, CInt(k Mod 100000L))
            Next
            Dim sb As New System.Text.StringBuilder
            For r As Integer = 1 To maxR
                Dim cols As New List(Of String)
                For c As Integer = 1 To maxC
                    Dim v As Object = Nothing
                    Values.TryGetValue(Key(r, c), v)
                    Dim s As String = If(v Is Nothing, "", CStr(v))
                    If s.IndexOfAny({ControlChars.Tab, ControlChars.Lf, """"c}) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    cols.Add(s)
                Next
                sb.Append(String.Join(vbTab, cols)).Append(vbCrLf)
            Next
            Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Name & "_" & Now.ToString("yyyyMMddHHmmssfff") & ".tsv")
            IO.File.WriteAllText(path, sb.ToString(), New System.Text.UTF8Encoding(False))
            Return path
        End Function
    End Class

    Public Class Range
        Friend Const MaxIndex As Integer = 99999
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly R1 As Integer, C1 As Integer, R2 As Integer, C2 As Integer

        ''' <summary>
        ''' Each Cells or Range call builds a new Range, so these formatting values are kept nowhere
        ''' and never reach the sheet or the written file, unlike in Excel.
        ''' </summary>
        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        Public Property MergeCells As Object
        Public Property HorizontalAlignment As Object
        Public ReadOnly Property Font As New Font

        Friend Sub New(ByVal s As Worksheet, ByVal r1_ As Integer, ByVal c1_ As Integer, ByVal r2_ As Integer, ByVal c2_ As Integer)
            Sheet = s : R1 = r1_ : C1 = c1_ : R2 = r2_ : C2 = c2_
        End Sub

        '.Cells(r, c) で1セルの Range を返し、.Cells(r, c) = 値 で値を置く
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                ' With one index, ColumnIndex becomes 0 and points one column left of the range,
                ' whereas Excel counts along the rows.
                Dim r As Integer = R1 + CInt(RowIndex) - 1, c As Integer = C1 + CInt(ColumnIndex) - 1
                Return New Range(Sheet, r, c, r, c)
            End Get
            Set(ByVal value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Public Property Value As Object
            Get
                ' For a multi-cell range only the top-left cell is returned, while Excel returns a
                ' two-dimensional array.
                Dim v As Object = Nothing
                Sheet.Values.TryGetValue(Worksheet.Key(R1, C1), v)
                Return v
            End Get
            Set(ByVal v As Object)
                For r As Integer = R1 To R2
                    For c As Integer = C1 To C2
                        Sheet.Values(Worksheet.Key(r, c)) = v
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Borders(ByVal Index As XlBordersIndex) As Border
            Get
                ' A new Border is returned each time and its LineStyle is discarded, so no border
                ' is drawn, unlike in Excel.
                Return New Border
            End Get
        End Property

        Public Sub Delete()
            Sheet.DeleteCells(Me)
        End Sub
    End Class

    Public Class Border
        Public Property LineStyle As Object
    End Class

    Public Class Font
        Public Property Size As Object
        Public Property Name As Object
    End Class

End Namespace
