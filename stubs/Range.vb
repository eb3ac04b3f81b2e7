' Stands in for Microsoft Excel: a plain stand-in that writes .xlsx files through ClosedXML.
Imports System.Text.RegularExpressions
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Class Range
        Private ReadOnly App As Application
        Friend ReadOnly R As IXLRange

        Friend Sub New(app As Application, r As IXLRange)
            Me.App = app
            Me.R = r
        End Sub

        ' Cells(r, c) gives the cell; Cells(r, c) = x writes its value.
        Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Return New Range(App, R.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
            End Get
            Set(value As Object)
                R.Cell(CInt(RowIndex), CInt(ColumnIndex)).Value = value
            End Set
        End Property

        ' Reads the first cell (a formula gives its computed value); writing fills every cell.
        ' A text starting with ' is kept as text, as in Excel.
        Public Property Value As Object
            Get
                ' Excel returns a two-dimensional array for a range of several cells; this stub
                ' always gives the first cell's value.
                Return R.FirstCell().Value
            End Get
            Set(value As Object)
                R.Value = value
            End Set
        End Property

        ' An address inside this range, as Excel does.
        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Return New Range(App, R.Range(CStr(Cell1)))
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(App, R.Worksheet.Range(1, R.RangeAddress.FirstAddress.ColumnNumber, XLHelper.MaxRowNumber, R.RangeAddress.LastAddress.ColumnNumber))
            End Get
        End Property

        Public Sub [Select]()
            App.Selection = Me
        End Sub

        Public Sub AutoFit()
            R.Worksheet.Columns(R.RangeAddress.FirstAddress.ColumnNumber, R.RangeAddress.LastAddress.ColumnNumber).AdjustToContents()
        End Sub

        Public Sub Copy()
            ' Excel's Copy puts the cells on the clipboard; here it only records the range for
            ' Insert and Paste.
            App.Copiado = Me
        End Sub

        ' Inserts whole rows above this one: the copied rows while a copy is pending, else blank
        ' rows formatted like the row above.
        Public Sub Insert()
            ' On a range that is not whole rows, Excel's Insert shifts only those cells and takes
            ' a Shift argument; this stub always inserts whole rows.
            Dim fila = R.RangeAddress.FirstAddress.RowNumber
            Dim origen = If(App.Copiado, Me).R
            R.Worksheet.Row(fila).InsertRowsAbove(origen.RowCount())
            If App.Copiado IsNot Nothing Then origen.CopyTo(R.Worksheet.Cell(fila, 1))
        End Sub

        Public Sub Replace(What As Object, Replacement As Object, Optional MatchCase As Object = False, Optional SearchFormat As Object = Nothing, Optional ReplaceFormat As Object = Nothing)
            ' Excel's Replace also takes LookAt, to match whole cells only, and returns a Boolean;
            ' here any part of a cell's text matches and nothing is returned.
            Dim patron As New Regex(Regex.Escape(CStr(What)), If(CBool(MatchCase), RegexOptions.None, RegexOptions.IgnoreCase))
            For Each c In R.CellsUsed()
                If patron.IsMatch(c.GetString()) Then c.Value = patron.Replace(c.GetString(), CStr(Replacement))
            Next
        End Sub

        Public ReadOnly Property Borders(Index As XlBordersIndex) As Border
            Get
                Return New Border(R, Index)
            End Get
        End Property

        Public WriteOnly Property WrapText As Boolean
            Set(value As Boolean)
                R.Style.Alignment.WrapText = value
            End Set
        End Property

        Public WriteOnly Property Orientation As Integer
            Set(value As Integer)
                R.Style.Alignment.TextRotation = value
            End Set
        End Property

        ' .xlsx keeps no such setting: accepted and left alone.
        Public WriteOnly Property AddIndent As Boolean
            Set(value As Boolean)
            End Set
        End Property

        Public WriteOnly Property ShrinkToFit As Boolean
            Set(value As Boolean)
                R.Style.Alignment.ShrinkToFit = value
            End Set
        End Property

        Public WriteOnly Property MergeCells As Boolean
            Set(value As Boolean)
                If value Then R.Merge() Else R.Unmerge()
            End Set
        End Property

        Public WriteOnly Property RowHeight As Double
            Set(value As Double)
                Dim a = R.RangeAddress.FirstAddress.RowNumber, b = R.RangeAddress.LastAddress.RowNumber
                R.Worksheet.Rows(Math.Min(a, b), Math.Max(a, b)).Height = value
            End Set
        End Property
    End Class

    Public Class Border
        Private ReadOnly R As IXLRange
        Private ReadOnly Indice As XlBordersIndex

        Friend Sub New(r As IXLRange, indice As XlBordersIndex)
            Me.R = r
            Me.Indice = indice
        End Sub

        ' A thin line for xlContinuous.
        Public WriteOnly Property LineStyle As XlLineStyle
            Set(value As XlLineStyle)
                Dim s = If(value = XlLineStyle.xlContinuous, XLBorderStyleValues.Thin, XLBorderStyleValues.None)
                Select Case Indice
                    Case XlBordersIndex.xlEdgeLeft : R.FirstColumn().Style.Border.LeftBorder = s
                    Case XlBordersIndex.xlEdgeTop : R.FirstRow().Style.Border.TopBorder = s
                    Case XlBordersIndex.xlEdgeBottom : R.LastRow().Style.Border.BottomBorder = s
                    Case XlBordersIndex.xlEdgeRight : R.LastColumn().Style.Border.RightBorder = s
                    Case XlBordersIndex.xlInsideVertical : For Each c In R.Columns().Skip(1) : c.Style.Border.LeftBorder = s : Next
                    Case XlBordersIndex.xlInsideHorizontal : For Each f In R.Rows().Skip(1) : f.Style.Border.TopBorder = s : Next
                End Select
            End Set
        End Property
    End Class

End Namespace
