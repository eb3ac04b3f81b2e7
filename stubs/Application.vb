' Stands in for Microsoft Excel: a plain stand-in that writes .xlsx files through ClosedXML.
' There is no Excel and no COM here; only the members the program calls exist.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    ' CreateObject("Excel.Application") finds this class by its ProgId (Mono looks through the
    ' assemblies in the program's folder).
    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        ' The current selection (a Range), set by Range.Select.
        Public Property Selection As Object
        ' The range given by Selection.Copy, until CutCopyMode = False.
        Friend Copiado As Range

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.Activo
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(Me, ActiveWorkbook.Hoja)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, ActiveWorkbook.Hoja.AsRange())
            End Get
        End Property

        ' Range("A1"), Range("A1:E5"), Range("A1", "E5"), Range(cell1, cell2), Range("A1", Type.Missing).
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return ActiveSheet.Range(Cell1, Cell2)
            End Get
        End Property

        ' Rows("43:43").
        Public ReadOnly Property Rows(Index As Object) As Range
            Get
                Return Range(Index)
            End Get
        End Property

        Public WriteOnly Property CutCopyMode As Object
            Set(value As Object)
                If Not CBool(value) Then Copiado = Nothing
            End Set
        End Property

        ' Showing Excel saves the active workbook as .xlsx into "salidas" (see Workbook.Guardar).
        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                If value Then ActiveWorkbook.Guardar()
            End Set
        End Property

        ' Excel's questions (save changes?) are never asked here.
        Public Property DisplayAlerts As Boolean = True

        ' Ends Excel: the workbooks still open are dropped unsaved.
        Public Sub Quit()
            Workbooks.CierraTodos()
        End Sub
    End Class

End Namespace
