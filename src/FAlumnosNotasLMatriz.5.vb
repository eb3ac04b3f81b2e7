' Builds and prints a grade certificate for the active student and recalculates that student's
' subject statuses. AnaPar opens an Excel template and grows its table area to fit the career's
' subject count. It fills one row per grade record read from the notas table, writes the average
' in words and a closing sentence, then prints and closes the workbook without saving.
' ActualizarLegajo walks the career's subjects and writes back each computed status. Both depend
' on shared state set elsewhere on the form (LegajoNro, IdC, QMaterias, MiUbi) and on the shared
' MiBool flag and GDataSet tables.
Partial Public Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

    Private Sub AnaPar()
        ' Declared outside the Try so the Catch block can hand the same Excel instance to
        ' CierraExcel.
        Dim EXApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            Dim NFila, QAprobadas As Integer
            Dim NotasSuma As Integer
            Dim fila As DataRow
            Dim Entero As String
            Dim Centavos As String
            Entero = ""
            Centavos = ""
            Dim PorcAprobadas As Integer
            EXApp = New Microsoft.Office.Interop.Excel.Application
            ' Data rows are written after incrementing NFila, so the first subject lands on row
            ' 22.
            NFila = 21
            Cursor = Cursors.WaitCursor
            With EXApp.Application
                .Workbooks.Open("" & MiUbi & "AnaParCUECorto.xltx")
                ' Row 23 is copied and inserted once, then the loop inserts QMaterias-4 more rows
                ' at the same spot. For example, 10 subjects give 1 + 6 extra rows. With fewer
                ' than 5 subjects the loop does not run.
                .Rows("23:23").Select()
                .Selection.Copy()
                .Rows("23:23").Select()
                .Selection.Insert()
                .Application.CutCopyMode = False
                For i As Integer = 1 To QMaterias - 4
                    .Selection.Insert()
                Next
                .Range("A12").Select()
                .Range("A12:E12").value = "Conste que " & TxAlumnoActivo.Text & ""
                ' A grade above 3 counts as passed, both here and in the row loop below.
                QAprobadas = MUpD.CuantosMy("evnevia.notas", "IdCursante", "WHERE LegajoNro=" & LegajoNro & " AND NotaDefinitiva >3")
                ' The `/` gives a Double that is rounded when stored in the Integer. For example,
                ' 7 of 9 gives 77.77, which is stored as 78.
                PorcAprobadas = (QAprobadas * 100) / QMaterias
                NotasSuma = Convert.ToInt32(MUpD.mySuma("evnevia.notas", "NotaDefinitiva", "WHERE LegajoNro=" & LegajoNro & " AND NotaDefinitiva >3"))
                Dim NotasProm As Decimal = 0
                ' With no passed subjects the average stays 0.
                If QAprobadas > 0 Then
                    NotasProm = StrADec2((NotasSuma / QAprobadas), 2)
                End If
                .Range("A13", "E15").value = "D.N.I.  Nº " & LBDNI.Text & "  ha aprobado " & QAprobadas & " Perspectivas y / o Espacios Curriculares sobre un total de " & QMaterias & " asignaturas (% " & PorcAprobadas & " de materias aprobadas)." & vbCr & "Las respectivas calificaciones, correspondientes a la carrera de " & MUpD.SelectValorMy("carre", "SELECT Denominacion FROM evnevia.carreras WHERE IdC = " & IdC & "") & " abajo se registran."
                ' Returns every grade record of the student, passed or not, ordered by year, then
                ' by the Ordenador field, then by name. The LEFT JOIN keeps grade rows even when
                ' no subject matches.
                MiBool = MUpD.SelectSinGridMy("xAp", "SELECT materias.AnioAca, materias.Nombre, notas.FinalFecha, notas.NotaDefinitiva, notas.AprobadoPor, materias.Ordenador FROM evnevia.notas LEFT JOIN evnevia.materias ON materias.IdM = notas.IdM WHERE notas.LegajoNro = " & LegajoNro & " ORDER BY materias.AnioAca, materias.Ordenador, materias.Nombre")
                If MiBool = True Then
                    For Each fila In GDataSet.Tables("xAp").Rows
                        NFila = NFila + 1
                        ' Only years 1 to 4 get a label; any other value leaves column A blank.
                        Select Case fila("AnioAca")
                            Case 1
                                .Range("A" & NFila & ":A" & NFila & "").value = "1ro."
                            Case 2
                                .Range("A" & NFila & ":A" & NFila & "").value = "2do."
                            Case 3
                                .Range("A" & NFila & ":A" & NFila & "").value = "3ro."
                            Case 4
                                .Range("A" & NFila & ":A" & NFila & "").value = "4to."
                        End Select
                        .Range("B" & NFila & ":B" & NFila & "").value = fila("Nombre")
                        If fila("NotaDefinitiva") > 3 Then
                            If IsDBNull(fila("FinalFecha")) = False Then
                                ' The leading apostrophe makes Excel keep the formatted date as
                                ' text instead of reinterpreting it. When there is no exam date,
                                ' the AprobadoPor text is shown instead.
                                .Range("C" & NFila & ":C" & NFila & "").value = "'" & FechaMyAFecha(fila("FinalFecha")) & ""
                            ElseIf IsDBNull(fila("AprobadoPor")) = False Then
                                .Range("C" & NFila & ":C" & NFila & "").value = fila("AprobadoPor")
                            End If
                            .Range("D" & NFila & ":D" & NFila & "").value = fila("NotaDefinitiva")
                            ' Passed grades are 4 to 10 and are spelled out in words in column E.
                            Select Case fila("NotaDefinitiva")
                                Case 4
                                    .Range("E" & NFila & ":E" & NFila & "").value = "CUATRO"
                                Case 5
                                    .Range("E" & NFila & ":E" & NFila & "").value = "CINCO"
                                Case 6
                                    .Range("E" & NFila & ":E" & NFila & "").value = "SEIS"
                                Case 7
                                    .Range("E" & NFila & ":E" & NFila & "").value = "SIETE"
                                Case 8
                                    .Range("E" & NFila & ":E" & NFila & "").value = "OCHO"
                                Case 9
                                    .Range("E" & NFila & ":E" & NFila & "").value = "NUEVE"
                                Case 10
                                    .Range("E" & NFila & ":E" & NFila & "").value = "DIEZ"
                            End Select
                        Else
                            ' A failed or pending subject still gets its row, with dashes in
                            ' columns C to E.
                            .Range("C" & NFila & ":C" & NFila & "").value = "- - - -"
                            .Range("D" & NFila & ":D" & NFila & "").value = "- - - -"
                            .Range("E" & NFila & ":E" & NFila & "").value = "- - - -"
                        End If
                    Next
                    ' The average goes on the row right after the last subject.
                    NFila = NFila + 1
                    .Range("D" & NFila & ":D" & NFila & "").value = NotasProm
                    MiStr = NotasProm
                    ' Splits the average's text into an integer part and two decimal digits by
                    ' character position. A leading "1" is read as 10, so "10.00" gives "10" and
                    ' "00", while "7.45" gives "7" and "45". This assumes a one-character decimal
                    ' separator.
                    If Strings.Left(MiStr, 1) = "1" Then
                        Entero = Strings.Left(MiStr, 2)
                        Centavos = Mid(MiStr, 4, 2)
                    Else
                        Entero = Strings.Left(MiStr, 1)
                        Centavos = Mid(MiStr, 3, 2)
                    End If
                    ' The string Entero is converted for comparison with the integer cases. An
                    ' average of 0 matches none of them and leaves column E empty.
                    Select Case Entero
                        Case 4
                            .Range("E" & NFila & ":E" & NFila & "").value = "CUATRO " & Centavos & "/100"
                        Case 5
                            .Range("E" & NFila & ":E" & NFila & "").value = "CINCO " & Centavos & "/100"
                        Case 6
                            .Range("E" & NFila & ":E" & NFila & "").value = "SEIS " & Centavos & "/100"
                        Case 7
                            .Range("E" & NFila & ":E" & NFila & "").value = "SIETE " & Centavos & "/100"
                        Case 8
                            .Range("E" & NFila & ":E" & NFila & "").value = "OCHO " & Centavos & "/100"
                        Case 9
                            .Range("E" & NFila & ":E" & NFila & "").value = "NUEVE " & Centavos & "/100"
                        Case 10
                            .Range("E" & NFila & ":E" & NFila & "").value = "DIEZ " & Centavos & "/100"
                    End Select
                    ' Skips one row, so a blank line separates the average from the closing
                    ' sentence.
                    NFila = NFila + 2
                    .Range("A" & NFila & ":A" & NFila & "").value = "En fe de lo cual se expide el presente certificado, (1). ORIGINAL, sin raspaduras ni enmiendas, en la ciudad de RAMOS MEJIA a los " & Format(DateAndTime.Day(Today), "00") & " días del mes de " & MesLeter(Month(Today)) & " del año " & Year(Today) & ""
                End If
                ' Prints straight to the default printer, then closes with False so the template
                ' file is not modified.
                .ActiveWorkbook.PrintOut()
                .ActiveWorkbook.Close(False)
            End With
            Cursor = Cursors.Default
            EXApp.Quit()
            EXApp = Nothing
        Catch ex As Exception
            Cursor = Cursors.Default
            MGral.Menbox(ex.Message)
            CierraExcel(EXApp)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MGral.Menbox("En esta lista aparecen las carreras VIGENTES, con DATOS BÁSICOS convalidados y Estructura Curricular convalidada." & vbCr & "Abra 'Carreras'>'Configuración de Datos Básicos' y/o 'Materias'>'Datos Constantes' para observar la situación de la carrera buscada.")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ActualizarLegajo()
    End Sub

    Private Sub ActualizarLegajo()
        Try
            Dim fila As DataRow
            MiBool = MUpD.SelectSinGridMy("XXX", "SELECT IdM FROM evnevia.materias WHERE IdC = " & IdC & " ORDER BY Ordenador")
            For Each fila In GDataSet.Tables("XXX").Rows
                ' Only updates notas rows that already exist for this student and subject. The new
                ' Situacion value comes from MNotas.SitUnaMateUnLeg for each subject of career
                ' IdC.
                MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=" & MNotas.SitUnaMateUnLeg(LegajoNro, fila("IdM")) & "", "WHERE LegajoNro=" & LegajoNro & " AND IdM = " & fila("IdM") & "")
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBAlumnos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAlumnos.SelectedIndexChanged

    End Sub

    Private Sub DG2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG2.CellContentClick

    End Sub

    Private Sub TxNotaC2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxNotaC2.TextChanged

    End Sub

End Class
