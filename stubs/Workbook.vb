' Stands in for Microsoft Excel: a plain stand-in that writes .xlsx files through ClosedXML.
Imports System.IO
Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging

Namespace Microsoft.Office.Interop.Excel

    Public Class Workbooks
        Friend ReadOnly App As Application
        Private ReadOnly Libros As New List(Of Workbook)

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        ' The last workbook opened or added is the active one.
        Friend ReadOnly Property Activo As Workbook
            Get
                Return Libros.Last()
            End Get
        End Property

        Public Function Item(Index As Object) As Workbook
            Return Libros(CInt(Index) - 1)
        End Function

        ' Read through a stream, so a template opens whatever its extension (.xlt, .xltx); ClosedXML
        ' reads that stream again when saving, so it holds the file's bytes.
        Public Function Open(Filename As String) As Workbook
            Return Agrega(New XLWorkbook(New MemoryStream(File.ReadAllBytes(Filename))), Filename)
        End Function

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim libro As New XLWorkbook()
            libro.AddWorksheet("Hoja1")
            Return Agrega(libro, "Libro")
        End Function

        Private Function Agrega(libro As XLWorkbook, nombre As String) As Workbook
            Dim l As New Workbook(Me, libro, Path.GetFileNameWithoutExtension(nombre.Replace("\", "/")))
            Libros.Add(l)
            Return l
        End Function

        Friend Sub Quita(libro As Workbook)
            Libros.Remove(libro)
        End Sub

        Friend Sub CierraTodos()
            For Each libro In Libros.ToList()
                libro.Close()
            Next
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly Dueno As Workbooks
        Private ReadOnly Libro As XLWorkbook
        Private ReadOnly Nombre As String

        Friend Sub New(dueno As Workbooks, libro As XLWorkbook, nombre As String)
            Me.Dueno = dueno
            Me.Libro = libro
            Me.Nombre = nombre
        End Sub

        ' The sheet that was active when the file was saved, else the first one.
        Friend ReadOnly Property Hoja As IXLWorksheet
            Get
                Return If(Libro.Worksheets.FirstOrDefault(Function(h) h.TabActive), Libro.Worksheet(1))
            End Get
        End Property

        Public ReadOnly Property Worksheets As New Sheets(Me)

        Friend Function HojaNro(n As Integer) As IXLWorksheet
            Return Libro.Worksheet(n)
        End Function

        ' Printing saves the workbook as .xlsx, as showing it does.
        Public Sub PrintOut()
            Guardar()
        End Sub

        ' The workbook is dropped; the file it came from is never written.
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            Dueno.Quita(Me)
            Libro.Dispose()
        End Sub

        ' Saves into "salidas" under the program's folder, with a new file name, and prints the path.
        Friend Sub Guardar()
            Dim carpeta = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "salidas")
            Directory.CreateDirectory(carpeta)
            Dim n = 0, destino As String
            Do
                n += 1
                destino = Path.Combine(carpeta, Nombre & "-" & Date.Now.ToString("yyyyMMdd-HHmmss") & "-" & n & ".xlsx")
            Loop While File.Exists(destino)
            Libro.SaveAs(destino)
            ' A workbook opened from an .xltx would otherwise keep the template's content type.
            Using d = SpreadsheetDocument.Open(destino, True)
                d.ChangeDocumentType(SpreadsheetDocumentType.Workbook)
            End Using
            Console.WriteLine(destino)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Libro As Workbook

        Friend Sub New(libro As Workbook)
            Me.Libro = libro
        End Sub

        Public Function Item(Index As Object) As Object
            Return New Worksheet(Libro.Dueno.App, Libro.HojaNro(CInt(Index)))
        End Function
    End Class

    Public Class Worksheet
        Public ReadOnly Property Application As Application
        Private ReadOnly Hoja As IXLWorksheet

        Friend Sub New(app As Application, hoja As IXLWorksheet)
            Application = app
            Me.Hoja = hoja
        End Sub

        Friend Function Range(Cell1 As Object, Cell2 As Object) As Range
            If Cell2 Is Nothing OrElse TypeOf Cell2 Is System.Reflection.Missing Then Return New Range(Application, Hoja.Range(Direccion(Cell1)))
            Return New Range(Application, Hoja.Range(Hoja.Range(Direccion(Cell1)).FirstCell(), Hoja.Range(Direccion(Cell2)).LastCell()))
        End Function

        Private Shared Function Direccion(celda As Object) As String
            Return If(TypeOf celda Is Range, DirectCast(celda, Range).R.RangeAddress.ToStringRelative(), CStr(celda))
        End Function

        ' Pastes what Selection.Copy took, or else the clipboard's tab-separated text, from the
        ' selected cell on.
        Public Sub Paste()
            Dim destino = DirectCast(Application.Selection, Range).R.FirstCell().Address
            If Application.Copiado IsNot Nothing Then
                Application.Copiado.R.CopyTo(Hoja.Cell(destino))
                Return
            End If
            Dim filas = System.Windows.Forms.Clipboard.GetText().Replace(vbCr, "").TrimEnd(ChrW(10)).Split(ChrW(10))
            For i = 0 To filas.Length - 1
                Dim campos = filas(i).Split(ChrW(9))
                For j = 0 To campos.Length - 1
                    Hoja.Cell(destino.RowNumber + i, destino.ColumnNumber + j).Value = campos(j)
                Next
            Next
        End Sub
    End Class

End Namespace
