Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel

' Graduates and inactive students: their files (FEgresadosDatos, FInactivosDatos), their grades and certificates
' (FEgresadosNotas, FInactivosNotas), opened from the menu after the program's start and login.
Public Class EgresadosTests

    ' Career 7 (code EG: two letters, so the legajo label is not LegajoCarrera) with two years and four subjects;
    ' career 8 (code TEC) to move a graduate to; career 9 first in the lists (Mono raises no change for the item
    ' a combo already stands on, though it shows none).
    Private Sub Prepara()
        ' Logs in first and empties every table the tests touch, so each test starts from the same
        ' rows whatever an earlier test left.
        Sesion.Entra("SEC", "30444111")
        Bd.Vacia("alumnos", "notas", "egresados_datos", "egresados_notas", "inactivos_datos", "inactivos_notas", "carreras", "materias", "correlativas")
        ' QMate 4 is the subject total that the certificates report, as "Sobre un total de 4
        ' asignaturas" and cell D6.
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, CodCarrera, DenomInter, Denominacion, AniosAca, QMate) VALUES (7, 'EG', 'PROF. PRUEBA', 'Profesorado de Prueba', 2, 4), (8, 'TEC', 'TEC. PRUEBA', 'Tecnicatura de Prueba', 2, 4), (9, 'AR', 'ARTE PRUEBA', 'Arte', 1, 1)")
        Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, DenomInt, Ordenador) VALUES (701, 7, 1, 'Pedagogía', 'PED', 1), (702, 7, 1, 'Didáctica', 'DID', 2), (703, 7, 2, 'Psicología', 'PSI', 3), (704, 7, 2, 'Práctica', 'PRA', 4)")
        ' Subject 704 requires 701. The Libro Matriz therefore shows 704 as "Puede cursar" with
        ' PED as its required subject even when its own grade is 0.
        Bd.Ejecuta("INSERT INTO evnevia.correlativas (IdC, IdM, IdMReq) VALUES (7, 704, 701)")
    End Sub

    ' A student of career 7 in datos (alumnos, egresados_datos, inactivos_datos) and its final grades for subjects
    ' 701.. in notas: a grade above 3 is approved (Situacion 7), 0 is not (Situacion 2).
    Private Sub Alumno(datos As String, notas As String, legajo As Integer, apyNom As String, dni As String, cohorte As Integer, ParamArray finales As Integer())
        ' Only the "alumnos" table gets a graduation date (2024-12-10); the archive tables get
        ' NULL. The career legajo is "EG" plus the last five digits, so 10700002 gives EG00002.
        ' Mod binds tighter than &, so MatrizLF is "LF-" & (legajo Mod 10), giving LF-2 for
        ' 10700002.
        Bd.Ejecuta("INSERT INTO evnevia." & datos & " (IdC, LegajoNro, LegajoCarrera, Cohorte, ApyNom, DNI, FechaEgreso, MigradoDe, MatrizLF) VALUES (7, @p0, @p1, @p2, @p3, @p4, @p5, 'Sistema anterior', @p6)",
                   legajo, "EG" & Right(CStr(legajo), 5), cohorte, apyNom, dni, If(datos = "alumnos", "2024-12-10", Nothing), "LF-" & legajo Mod 10)
        ' Each grade goes to subject 701 + its position. For finales 8, 7, 6, 0, subjects 701 to
        ' 703 get Situacion 7 and final date 2024-07-15, and 704 gets Situacion 2 with no date.
        ' NotaDefinitiva repeats the final grade (@p2).
        For i = 0 To finales.Length - 1
            Bd.Ejecuta("INSERT INTO evnevia." & notas & " (LegajoNro, IdC, IdM, AnioCursada, FinalNota, FinalFecha, Situacion, NotaDefinitiva) VALUES (@p0, 7, @p1, 2023, @p2, @p3, @p4, @p2)",
                       legajo, 701 + i, finales(i), If(finales(i) > 3, "2024-07-15", Nothing), If(finales(i) > 3, 7, 2))
        Next
    End Sub

    Private Shared Function Abre(nombre As String) As Form
        ' Opens a form the way the menu does, by clicking the option whose Tag equals the form
        ' name. First throws if no option carries that Tag. DoEvents lets the form finish loading
        ' before it is looked up among the open forms by Name.
        Sesion.Opciones().First(Function(i) CStr(i.Tag) = nombre).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).First(Function(f) f.Name = nombre)
    End Function

    Private Shared Function Ctl(f As Form, nombre As String) As Object
        ' Searches all nested controls, and indexing (0) throws when none has that name. Returning
        ' Object lets callers assign the result straight to a DataGridView or ComboBox variable
        ' through late binding.
        Return f.Controls.Find(nombre, True)(0)
    End Function

    ' Runs the form's own handler, as the control's event would.
    Private Shared Sub Llama(f As Form, handler As String, Optional e As EventArgs = Nothing)
        ' The handler is found by name among the form's non-public instance methods. It receives
        ' the form itself as sender, not the control. DoEvents then runs whatever the handler
        ' queued, such as grid refreshes.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    Private Shared Sub Escribe(f As Form, caja As String, texto As String, Optional handler As String = "_Validated")
        Ctl(f, caja).Text = texto
        ' Filter boxes react to Enter in their KeyDown handler. Data boxes save in their Validated
        ' handler, which is the default here.
        If handler = "_KeyDown" Then Llama(f, caja & handler, New KeyEventArgs(Keys.Enter)) Else Llama(f, caja & handler)
    End Sub

    Private Shared Sub Elige(f As Form, grilla As String, fila As Integer)
        Dim G As DataGridView = Ctl(f, grilla)
        ' Setting CurrentCell first makes the grid's current row match the row whose click is then
        ' raised, on the ApyNom column.
        G.CurrentCell = G.Rows(fila).Cells("ApyNom")
        Llama(f, grilla & "_CellContentClick", New DataGridViewCellEventArgs(G.CurrentCell.ColumnIndex, fila))
    End Sub

    Private Shared Function Nombres(f As Form, grilla As String) As String
        Dim G As DataGridView = Ctl(f, grilla)
        ' Names are joined in the grid's display order, so the assertions also check sorting and
        ' filtering; an empty grid gives "".
        Return String.Join(";", G.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ApyNom").Value))
    End Function

    ''' <summary>
    ''' The test photo lives in its own folder under the temp directory, created by SubeFoto before
    ''' saving.
    ''' </summary>
    Private Shared ReadOnly Png As String = Path.Combine(Path.GetTempPath(), "foto.egr", "foto.png")

    ' The file dialog of "Agregar foto" (Mono's own form) answered with the file's path.
    Private Shared Sub Responde(w As Form, archivo As String)
        ' Flattens the dialog one level deep: each top control plus its direct children. The
        ' editable (DropDown) combo is taken as the file-name field and the button captioned
        ' "Open" confirms it.
        Dim Todos = w.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control).Concat({c})).ToList()
        Todos.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = archivo
        Todos.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
    End Sub

    ' Chooses and uploads a photo for the student shown (row fila), shows the row again and returns the picture
    ' the form shows; the photo goes under the name it is looked up by, on the file server (FTP).
    Private Function SubeFoto(f As Form, grilla As String, fila As Integer) As String
        Directory.CreateDirectory(Path.GetDirectoryName(Png))
        ' An 8x8 blank bitmap is enough to give the dialog a real PNG file to pick.
        Using B As New Drawing.Bitmap(8, 8)
            B.Save(Png, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The photo name comes from LegajoCarrera as it stands with the record shown; for legajo
        ' 10700002 that is EG00002.png.
        Dim Nombre = LegajoCarrera & ".png"
        ' The local copy in the Temp folder and the server copy are both removed first. The
        ' picture that is later shown then has to come from this upload, not from an earlier run.
        File.Delete(MiUbi.Replace("\", "/") & "Temp/" & Nombre)
        BorraFoto(Nombre)
        ' This click opens the file dialog, which the Modales callback passed in by the test
        ' answers through Responde with Png.
        CType(Ctl(f, "BtnAgregarFoto"), Button).PerformClick()
        CType(Ctl(f, "BtnGuardaFoto"), Button).PerformClick()
        ' Showing the row again makes the form look the photo up anew, so ImageLocation reflects
        ' what was stored rather than what was just chosen.
        Elige(f, grilla, fila)
        Return CType(Ctl(f, "PicFoto"), PictureBox).ImageLocation
    End Function

    ' A photo left on the file server by an earlier run.
    Private Shared Sub BorraFoto(nombre As String)
        Dim Pedido = CType(Net.WebRequest.Create(RutaFotoDestino & nombre), Net.FtpWebRequest)
        Pedido.Method = Net.WebRequestMethods.Ftp.DeleteFile
        Pedido.Credentials = New Net.NetworkCredential("usuario_ftp", "<PASSWORD>")
        Try
            ' A WebException, such as the file not existing on the server, is ignored, so cleanup
            ' never fails a test.
            Pedido.GetResponse().Close()
        Catch ex As Net.WebException
        End Try
    End Sub

    <Fact>
    Public Sub Egresados_ListaFiltraMuestraYModifica()
        Prepara()
        Alumno("egresados_datos", "egresados_notas", 10700001, "GOMEZ, Ana", "30111001", 2019, 8, 7, 6, 0)
        Alumno("egresados_datos", "egresados_notas", 10700002, "PEREZ, Luis", "30111002", 2020, 8, 7, 6, 9)
        ' Without MigradoDe the origin label shows only its caption, which is checked later for
        ' legajo 10700001.
        Bd.Ejecuta("UPDATE evnevia.egresados_datos SET MigradoDe = NULL WHERE LegajoNro = 10700001")
        Using Ventanas As New Modales(Sub(w) Responde(w, Png))
            Dim F = Abre("FEgresadosDatos")
            Assert.Equal("GOMEZ, Ana;PEREZ, Luis", Nombres(F, "DGEgresados"))
            ' Filtering by "00002" leaves only legajo 10700002.
            Escribe(F, "TxFilLegajo", "00002", "_KeyDown")
            Assert.Equal("PEREZ, Luis", Nombres(F, "DGEgresados"))
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            Escribe(F, "TxFilDocumento", "30111001", "_KeyDown")
            Assert.Equal("GOMEZ, Ana", Nombres(F, "DGEgresados"))
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            ' Both names contain "E" and both are in career 7, so only cohort 2020 narrows the
            ' list to one row.
            Ctl(F, "TxFilApYNom").Text = "E"
            CType(Ctl(F, "CBCarreras"), ComboBox).SelectedValue = 7
            CType(Ctl(F, "CBCohortes"), ComboBox).SelectedValue = 2020
            Assert.Equal("PEREZ, Luis", Nombres(F, "DGEgresados"))
            ' Cleared, the cohort picked before can be picked again.
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            Assert.Equal("GOMEZ, Ana;PEREZ, Luis", Nombres(F, "DGEgresados"))
            CType(Ctl(F, "CBCohortes"), ComboBox).SelectedValue = 2020
            Assert.Equal("PEREZ, Luis", Nombres(F, "DGEgresados"))

            ' With the filters active, row 0 is the 2020 student.
            Elige(F, "DGEgresados", 0)
            Assert.Equal("30111002", Ctl(F, "TxNroDocumento").Text)
            Assert.Equal("2020", Ctl(F, "TxCohorte").Text)
            Assert.Equal("EG", Ctl(F, "TxCodCarrera").Text)
            Assert.Contains("Sistema anterior", Ctl(F, "LBOrigen").Text)
            ' Unchecked because graduate rows are inserted without a graduation date.
            Assert.False(CType(Ctl(F, "CHEgreso"), CheckBox).Checked)

            ' Fields saved as they are left; the graduation date marks the graduate (all subjects approved).
            Escribe(F, "TxDomicilio", "Av. Rivadavia 100")
            ' Each Escribe runs the box's Validated handler, which writes the field. The row read
            ' back below shows all three values saved.
            Escribe(F, "TxCohorte", "2018")
            Escribe(F, "TxFechaEgreso", "10/12/2024")
            ' All four grades of 10700002 (8, 7, 6, 9) are approved, so entering the date marks it
            ' as a graduate.
            Assert.True(CType(Ctl(F, "CHEgreso"), CheckBox).Checked)
            Dim Fila = Bd.Filas("SELECT Domicilio, Cohorte, DATE_FORMAT(FechaEgreso, '%Y-%m-%d') AS Fecha, Egresado FROM evnevia.egresados_datos WHERE LegajoNro = 10700002").Rows(0)
            Assert.Equal("Av. Rivadavia 100", Fila("Domicilio"))
            Assert.Equal(2018, Fila("Cohorte"))
            Assert.Equal("2024-12-10", Fila("Fecha"))
            Assert.True(CBool(Fila("Egresado")))

            ' A photo chosen and uploaded is the one shown with the record.
            Dim Foto = SubeFoto(F, "DGEgresados", 0)
            Assert.True(CBool(Bd.Valor("SELECT Foto FROM evnevia.egresados_datos WHERE LegajoNro = 10700002")))
            ' The uploaded photo is named after the career legajo, and the returned path is
            ' checked on disk below once backslashes become slashes.
            Assert.EndsWith("EG00002.png", Foto)
            Assert.True(File.Exists(Foto.Replace("\", "/")))

            ' Another career: IdC and the legajo change together.
            CType(Ctl(F, "CBModifCarrera"), ComboBox).SelectedValue = 8
            ' DoEvents lets the combo's change handler run before the row is read.
            Application.DoEvents()
            Fila = Bd.Filas("SELECT IdC, LegajoCarrera FROM evnevia.egresados_datos WHERE LegajoNro = 10700002").Rows(0)
            Assert.Equal(8, Fila("IdC"))
            Assert.StartsWith("TEC", CStr(Fila("LegajoCarrera")))
            ' No message was shown in any step so far.
            Assert.Equal("", Ventanas.Todo)

            ' Another graduate, with no origin, no photo chosen and a subject not passed (egresados_notas).
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            ' With the filters cleared, row 0 is 10700001, whose subject 704 has grade 0.
            Elige(F, "DGEgresados", 0)
            Assert.Equal(("GOMEZ, Ana", "Origen de la Carga:"), (Ctl(F, "TxApellidoyNombres").Text, Ctl(F, "LBOrigen").Text))
            CType(Ctl(F, "BtnGuardaFoto"), Button).PerformClick()
            Escribe(F, "TxFechaEgreso", "10/12/2024")
            ' Neither "Guardar Foto" without a chosen file nor the date saved anything: Foto stays
            ' 0 and FechaEgreso NULL, as the "0|" shows.
            Assert.Equal("0|", Bd.Valor("SELECT CONCAT(Foto, '|', IFNULL(FechaEgreso, '')) FROM evnevia.egresados_datos WHERE LegajoNro = 10700001"))
            Assert.Equal("Al menos una materia NO está aprobada.", Ventanas.Todo)
            F.Close()
            ' Fila still holds the row read after the career change, so both the EG and the TEC
            ' photo names are removed from the server.
            BorraFoto("EG00002.png")
            BorraFoto(Fila("LegajoCarrera") & ".png")
        End Using
    End Sub

    <Fact>
    Public Sub Egresados_CerrarConUnRegistroAbiertoNoGrabaNiPregunta()
        Prepara()
        Alumno("egresados_datos", "egresados_notas", 10700001, "GOMEZ, Ana", "30111001", 2019)
        Dim Antes = Bd.Filas("SELECT * FROM evnevia.egresados_datos")
        Using Ventanas As New Modales()
            Dim F = Abre("FEgresadosDatos")
            Elige(F, "DGEgresados", 0)
            ' The form closes while focus is inside an editable box. The test requires that no
            ' dialog appears and that the stored row stays identical field by field.
            Ctl(F, "TxDomicilio").Focus()
            F.Close()
            Application.DoEvents()
            Assert.Empty(Ventanas.Textos)
        End Using
        Dim Despues = Bd.Filas("SELECT * FROM evnevia.egresados_datos")
        Assert.Equal(Antes.Rows(0).ItemArray, Despues.Rows(0).ItemArray)
    End Sub

    ' Sent from FAlumnos to the inactive students and brought back with "Reincorporar": same grades, no inactive rows.
    <Fact>
    Public Sub Inactivos_ListaFiltraModificaYReincorporaConSusNotas()
        Prepara()
        ' An active student with grades 8, 7, 0, 0 and a graduation date, as rows in "alumnos"
        ' always get.
        Alumno("alumnos", "notas", 10700003, "RUIZ, Eva", "30111003", 2021, 8, 7, 0, 0)
        Alumno("inactivos_datos", "inactivos_notas", 10700004, "ALVAREZ, Juan", "30111004", 2020, 6)
        Bd.Ejecuta("UPDATE evnevia.inactivos_datos SET MigradoDe = NULL")
        Const Notas = "SELECT IdM, Situacion, NotaDefinitiva, DATE_FORMAT(FinalFecha, '%Y-%m-%d') FROM evnevia.{0} WHERE LegajoNro = 10700003 ORDER BY IdM"
        ' Grades before the move, compared row by row with those after reactivation.
        Dim Antes = Bd.Filas(String.Format(Notas, "notas"))
        Using Ventanas As New Modales(Sub(w) Responde(w, Png))
            Dim A = Abre("FAlumnos")
            Elige(A, "DGAlumnos", 0)
            CType(Ctl(A, "BtnDesactivarAlumno"), Button).PerformClick()
            A.Close()
            ' Deactivating removed the student from "alumnos".
            Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.alumnos"))
            Assert.StartsWith("Se completó la migración", Ventanas.Todo)
            Ventanas.Textos.Clear()

            Dim F = Abre("FInactivosDatos")
            Assert.Equal("ALVAREZ, Juan;RUIZ, Eva", Nombres(F, "DGAlumnos"))
            Escribe(F, "TxFilLegajo", "00004", "_KeyDown")
            Assert.Equal("ALVAREZ, Juan", Nombres(F, "DGAlumnos"))
            ' With the legajo filter still applied, the DNI search does not bring in the other
            ' student; it does once the filters are cleared.
            Escribe(F, "TxFilDocumento", "30111003", "_KeyDown")
            Assert.Equal("ALVAREZ, Juan", Nombres(F, "DGAlumnos"))
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            Escribe(F, "TxFilDocumento", "30111003", "_KeyDown")
            Assert.Equal("RUIZ, Eva", Nombres(F, "DGAlumnos"))
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            ' Both names contain "U", so career 7 and cohort 2021 decide the single row.
            Ctl(F, "TxFilApYNom").Text = "U"
            CType(Ctl(F, "CBCarreras"), ComboBox).SelectedValue = 7
            CType(Ctl(F, "CBCohortes"), ComboBox).SelectedValue = 2021
            Assert.Equal("RUIZ, Eva", Nombres(F, "DGAlumnos"))
            ' Cleared, the cohort picked before can be picked again.
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            CType(Ctl(F, "CBCohortes"), ComboBox).SelectedValue = 2021
            Assert.Equal("RUIZ, Eva", Nombres(F, "DGAlumnos"))
            CType(Ctl(F, "BtnQuitarFiltros"), Button).PerformClick()
            Assert.Equal("ALVAREZ, Juan;RUIZ, Eva", Nombres(F, "DGAlumnos"))

            ' Shown row by row; the arrows stop at the ends of the list.
            Elige(F, "DGAlumnos", 0)
            ' At the first row Up keeps the same student shown; at the last row Down does the
            ' same.
            Llama(F, "DGAlumnos_KeyDown", New KeyEventArgs(Keys.Up))
            Assert.Equal("ALVAREZ, Juan", Ctl(F, "TxApellidoyNombres").Text)
            Llama(F, "DGAlumnos_KeyDown", New KeyEventArgs(Keys.Down))
            Assert.Equal("RUIZ, Eva", Ctl(F, "TxApellidoyNombres").Text)
            Assert.Equal("30111003", Ctl(F, "TxNroDocumento").Text)
            CType(Ctl(F, "DGAlumnos"), DataGridView).CurrentCell = CType(Ctl(F, "DGAlumnos"), DataGridView).Rows(1).Cells("ApyNom")
            Llama(F, "DGAlumnos_KeyDown", New KeyEventArgs(Keys.Down))
            Assert.Equal("RUIZ, Eva", Ctl(F, "TxApellidoyNombres").Text)

            Escribe(F, "TxLocalidad", "Morón")
            Escribe(F, "TxHijos", "2")
            Dim Foto = SubeFoto(F, "DGAlumnos", 1)
            Assert.EndsWith("EG00003.png", Foto)
            Assert.True(File.Exists(Foto.Replace("\", "/")))
            Assert.Contains("Sistema anterior", Ctl(F, "LBOrigen").Text)
            ' The other student, with no origin and no photo chosen: "Guardar Foto" saves nothing.
            Elige(F, "DGAlumnos", 0)
            Assert.Equal("Origen de la Carga:", Ctl(F, "LBOrigen").Text)
            CType(Ctl(F, "BtnGuardaFoto"), Button).PerformClick()
            ' Foto reads back as a Boolean False for the student whose save had no file chosen.
            Assert.Equal(False, Bd.Valor("SELECT Foto FROM evnevia.inactivos_datos WHERE LegajoNro = 10700004"))
            ' The reactivate button acts on the shown student, so legajo 10700003 is shown again
            ' first.
            Elige(F, "DGAlumnos", 1)
            Assert.Equal("", Ventanas.Todo)

            CType(Ctl(F, "BtnReactivarAlumno"), Button).PerformClick()
            Assert.Equal("ALVAREZ, Juan", Nombres(F, "DGAlumnos"))
            F.Close()
            Assert.StartsWith("Se completó la migración. Para acceder a la información entrar por Alumnos", Ventanas.Todo)
        End Using
        BorraFoto("EG00003.png")
        ' The fields edited and the photo uploaded while inactive come back with the student into
        ' "alumnos".
        Dim Fila = Bd.Filas("SELECT Localidad, Hijos, Foto, IdC, LegajoCarrera FROM evnevia.alumnos WHERE LegajoNro = 10700003").Rows(0)
        Assert.Equal("Morón", Fila("Localidad"))
        Assert.Equal(2, Fila("Hijos"))
        Assert.True(CBool(Fila("Foto")))
        Dim Despues = Bd.Filas(String.Format(Notas, "notas"))
        ' Rows are compared as joined strings, so subject, situation, final grade and date must
        ' all match in order.
        Assert.Equal(Antes.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)), Despues.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        Assert.Equal(4, Despues.Rows.Count)
        ' Reactivation leaves no data or grade rows of 10700003 in the inactive tables.
        Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.inactivos_notas WHERE LegajoNro = 10700003") + Bd.Valor("SELECT COUNT(*) FROM evnevia.inactivos_datos WHERE LegajoNro = 10700003"))
    End Sub

    ' The workbook the Excel stand-in wrote into salidas/ for the certificate chosen in EMisOptions.
    Private Shared Function Certificado(f As Form, plantilla As String, opcion As String) As IXLWorksheet
        Dim Salidas = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "salidas")
        Directory.CreateDirectory(Salidas)
        ' Files present before the click are excluded, so only the workbook this click writes is
        ' opened.
        Dim Antes = Directory.GetFiles(Salidas)
        Using New Modales(Sub(w)
                              Dim O = TryCast(w, EMisOptions)
                              ' Only the EMisOptions window is answered; any other window reaching
                              ' the callback is left alone.
                              If O Is Nothing Then Exit Sub
                              If opcion = "RB1" Then O.RB1.Checked = True Else O.RB2.Checked = True
                              O.BtnAceptar.PerformClick()
                          End Sub)
            CType(Ctl(f, "BtnConstancias"), Button).PerformClick()
        End Using
        ' Single throws unless exactly one new file matches the template name. Worksheet(1) is the
        ' first sheet, since ClosedXML counts sheets from 1.
        Return New XLWorkbook(Directory.GetFiles(Salidas, plantilla & "-*.xlsx").Except(Antes).Single()).Worksheet(1)
    End Function

    ' The Libro Matriz of an archive (egresados or inactivos) for career 7 with GOMEZ, Ana (8, 7, 6, 0) and
    ' RUIZ, Eva: a student by name, then one by DNI (with its own Matriz Libro-Folio), a subject's detail, both
    ' certificates, and the first student by name again.
    Private Sub LibroMatriz(forma As String)
        Using Ventanas As New Modales()
            Dim F = Abre(forma)
            CType(Ctl(F, "CBCarreras"), ComboBox).SelectedValue = 7
            Dim Alumnos As ComboBox = Ctl(F, "CBAlumnos")
            ' Both career-7 students are listed, one for each archive row inserted by the test.
            Assert.Equal(2, Alumnos.Items.Count)
            Alumnos.SelectedValue = 10700003
            Application.DoEvents()
            Assert.Equal("30111003", Ctl(F, "LBDNI").Text)
            Escribe(F, "TxFilDNI", "30111001", "_KeyDown")
            Assert.Equal("GOMEZ, Ana", Ctl(F, "TxAlumnoActivo").Text)
            ' MatrizLF LF-1 comes from 10700001 Mod 10.
            Assert.Equal(("30111001", "LF-1"), (Ctl(F, "LBDNI").Text, Ctl(F, "TxMatrizLibroFolio").Text))
            Dim DG1 As DataGridView = Ctl(F, "DG1"), DG2 As DataGridView = Ctl(F, "DG2")
            ' DG1 holds the first-year subjects and DG2 the second-year ones. Psicología (6) is
            ' approved; Práctica (0) can be taken because its required subject, Pedagogía, is
            ' approved.
            Assert.Equal({"Pedagogía", "Didáctica"}, DG1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Nombre").Value)))
            Assert.Equal({"Aprobada", "Puede cursar"}, DG2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Habilitacion").Value)))
            DG2.CurrentCell = DG2.Rows(1).Cells("Nombre")
            Application.DoEvents()
            Assert.Equal("Práctica", Ctl(F, "TxMateriaActiva").Text)
            Assert.Equal("0", Ctl(F, "TxNotaDefinitiva").Text)
            Assert.Equal("PED", Ctl(F, "CBMRequeridas").Text)
            DG1.CurrentCell = DG1.Rows(1).Cells("Nombre")
            Application.DoEvents()
            Assert.Equal("7", Ctl(F, "TxNotaDefinitiva").Text)
            ' The stored date 2024-07-15 is shown day first.
            Assert.Equal("15/07/2024", Ctl(F, "TxFinalFecha").Text)

            ' Approved 3 of the career's 4 subjects (75 %), average 7.
            Dim Hoja = Certificado(F, "ConstMatApro2018", "RB1")
            ' Cells B2 to F9 hold name, DNI, DenomInter, total subjects 4, approved 3, remaining
            ' 1, and 3 / 4 = 75,00 %, with a decimal comma.
            Assert.Equal("GOMEZ, Ana|30111001|PROF. PRUEBA|4|3|1|75,00", String.Join("|", {"B2", "C3", "D5", "D6", "D7", "D8", "F9"}.Select(Function(c) Hoja.Cell(c).GetFormattedString())))
            Hoja = Certificado(F, "AnaliticoParcialCUE", "RB2")
            Assert.StartsWith("D.N.I.  Nº 30111001  ha aprobado", Hoja.Cell("A13").GetString())
            Assert.Contains("Profesorado de Prueba. Sobre un total de 4 asignaturas.", Hoja.Cell("A13").GetString())
            ' Rows 22 to 25 list approved subjects alphabetically, so the fourth row is empty
            ' because Práctica has grade 0.
            Assert.Equal("Didáctica|Pedagogía|Psicología|", String.Join("|", Enumerable.Range(22, 4).Select(Function(r) Hoja.Cell(r, 2).GetString())))
            ' The average in words: (8 + 7 + 6) / 3 = 7.
            Assert.Equal("SIETE 00/100", Hoja.Cell("E74").GetString())
            ' The student picked by name before the DNI search can be picked again.
            Alumnos.SelectedValue = 10700003
            Application.DoEvents()
            ' The selection by value still takes effect after a DNI search, giving LF-3 from
            ' 10700003.
            Assert.Equal(("RUIZ, Eva", "30111003", "LF-3"), (Ctl(F, "TxAlumnoActivo").Text, Ctl(F, "LBDNI").Text, Ctl(F, "TxMatrizLibroFolio").Text))
            Assert.Equal("", Ventanas.Todo)
            F.Close()
        End Using
    End Sub

    ' GOMEZ sent to the graduates from FAlumnos keeps its grades in the graduates' Libro Matriz.
    <Fact>
    Public Sub Egresados_LibroMatrizYCertificados()
        Prepara()
        Alumno("alumnos", "notas", 10700001, "GOMEZ, Ana", "30111001", 2019, 8, 7, 6, 0)
        Alumno("egresados_datos", "egresados_notas", 10700003, "RUIZ, Eva", "30111003", 2019, 9, 9, 9, 9)
        Using Ventanas As New Modales()
            Dim A = Abre("FAlumnos")
            Elige(A, "DGAlumnos", 0)
            CType(Ctl(A, "BtnEnviarAEgresados"), Button).PerformClick()
            A.Close()
            Assert.StartsWith("Se completó la migración. Para acceder a la información entrar por egresados", Ventanas.Todo)
        End Using
        ' Sending to the graduates leaves neither grades nor data of the student in the active
        ' tables.
        Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.notas") + Bd.Valor("SELECT COUNT(*) FROM evnevia.alumnos"))
        LibroMatriz("FEgresadosNotas")
    End Sub

    <Fact>
    Public Sub Inactivos_LibroMatrizYCertificados()
        Prepara()
        ' Both students are inserted straight into the inactive tables, with the same grades as in
        ' the graduates' test.
        Alumno("inactivos_datos", "inactivos_notas", 10700001, "GOMEZ, Ana", "30111001", 2019, 8, 7, 6, 0)
        Alumno("inactivos_datos", "inactivos_notas", 10700003, "RUIZ, Eva", "30111003", 2019, 9, 9, 9, 9)
        LibroMatriz("FInactivosNotas")
    End Sub
End Class
