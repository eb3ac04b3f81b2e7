Imports MySql.Data.MySqlClient
Imports MySql.Data.Types

''' <summary>
''' Every routine below reports failure by returning False, 0, "Nulo", Nothing or a default value
''' instead of throwing. Most also leave the error text in Resul, and some show it in a message box
''' or through Menbox. Callers must check the return value and Resul together.
''' </summary>
Module MUpD
    ''' <summary>
    ''' TblCombo, CpoIdCombo, CpoTxCombo, ColCBNum and ColCBTx are parallel arrays indexed by the
    ''' same slot number. AddComboBoxColumns only scans slots 0 to 99, the bound of ColCBNum, so the
    ''' higher indexes of these larger arrays are never reached there.
    ''' </summary>
    Friend TblCombo(9999) As String
    Friend CpoIdCombo(9999) As String
    Friend CpoTxCombo(9999) As String
    Friend mColCBNum As String = ""
    Friend mColCBTx As String = ""
    Friend mTblCombo As String = ""
    Friend mCpoIdCombo As String = ""
    Friend mCpoTxCombo As String = ""

    ''' <summary>
    ''' ColCBNum(n) holds the grid column a combo was attached to and ColCBTx(n) the name of the
    ''' combo column, for example "idCliente" and "Selec idCliente".
    ''' </summary>
    Friend ColCBNum(99) As String
    Friend ColCBTx(99) As String
    ''' <summary>
    ''' Filled by MyValHoop with the first cell it read, but only when that cell was not null.
    ''' </summary>
    Friend ResulVariant As VariantType
    ''' <summary>
    ''' NombreTabla is the table name last passed to InsGral, InsGral2, InsGralOle, SelectSinGridMy
    ''' (when it found rows) or MandaCommand. GNombreTabla is the one last passed to SelectValorMy.
    ''' BaseActi is the base last passed to MandaComOle.
    ''' </summary>
    Friend NombreTabla, GNombreTabla, BaseActi As String
    Friend MiDataTable As DataTable

    ''' <summary>
    ''' MyLimit is the row cap in GridNoEditable's LIMIT clause; left at 0 it yields "LIMIT 0".
    ''' VerColOri decides whether AddComboBoxColumns keeps the original column visible beside its
    ''' combo.
    ''' </summary>
    Friend MyLimit As Long
    Friend VerColOri As Boolean

    ''' <summary>
    ''' Concatenates the statement as plain text, for example ("t", "a = 1", "WHERE id = 5") gives
    ''' "UPDATE t SET a = 1 WHERE id = 5;". ConSinW is appended verbatim, so an empty string updates
    ''' every row. True only means no exception was raised; the number of affected rows is not
    ''' reported.
    ''' </summary>
    Friend Function UpWGral(ByVal xTbl As String, ByVal mySet As String, ByVal ConSinW As String) As Boolean
        UpWGral = False
        Try
            ConectarMy()
            GDataSet = New DataSet
            ' Fill is used only to run the statement; an UPDATE returns no result set, so GDataSet
            ' ends up without a table named xTbl.
            GDataAdapter = New MySqlDataAdapter("UPDATE " + xTbl + " SET " + mySet + " " + ConSinW + ";", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            UpWGral = True
        Catch xE As Exception
            ' Unlike the other routines, this one shows the error but leaves Resul untouched.
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Same statement shape as UpWGral, run on the Access base xBase through VCxACCESS; errors go
    ''' silently to Resul with the "Error en Comando:" prefix.
    ''' </summary>
    Friend Function UpWGralOle(ByVal xTbl As String, ByVal mySet As String, ByVal ConSinW As String, ByVal XBase As String) As Boolean
        UpWGralOle = False
        Try
            ConectarAccess(XBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("UPDATE " + xTbl + " SET " + mySet + " " + ConSinW + ";", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            UpWGralOle = True
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' The connection is opened only when its state text is not "Open", so an open connection is
    ''' reused. An empty ConSinW produces "DELETE FROM t ;" and removes every row.
    ''' </summary>
    Friend Function EliW(ByVal xTbl As String, ByVal ConSinW As String) As Boolean
        EliW = False
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter("DELETE FROM " + xTbl + " " + ConSinW + ";", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            EliW = True
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' On failure, Resul gets the bare exception message with no prefix, and the same message is
    ''' also shown in a box.
    ''' </summary>
    Friend Function EliWOle(ByVal xTbl As String, ByVal ConSinW As String, ByVal xBase As String) As Boolean
        EliWOle = False
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("DELETE FROM " + xTbl + " " + ConSinW + ";", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            EliWOle = True
        Catch xE As Exception
            Resul = xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' The column list and the value list go inside parentheses exactly as given, so text values
    ''' must arrive already quoted. For example ("t", "a, b", "1, 'x'") gives "INSERT INTO t (a, b)
    ''' VALUES (1, 'x');".
    ''' </summary>
    Friend Function InsGral(ByVal xTbl As String, ByVal InsCpos As String, ByVal InsVal As String) As Boolean
        InsGral = False
        Try
            ConectarMy()
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter("INSERT INTO " + xTbl + " (" + InsCpos + ") VALUES (" + InsVal + ");", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            ' Reached only after the insert ran, so NombreTabla changes only on success.
            NombreTabla = xTbl
            InsGral = True
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Identical to InsGral except that it fills GDataSet2, so whatever a previous query left in
    ''' GDataSet stays available.
    ''' </summary>
    Friend Function InsGral2(ByVal xTbl As String, ByVal InsCpos As String, ByVal InsVal As String) As Boolean
        InsGral2 = False
        Try
            ConectarMy()
            GDataSet2 = New DataSet
            GDataAdapter = New MySqlDataAdapter("INSERT INTO " + xTbl + " (" + InsCpos + ") VALUES (" + InsVal + ");", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet2, xTbl)
            NombreTabla = xTbl
            InsGral2 = True
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Access counterpart of InsGral; errors set Resul and are also shown in a box.
    ''' </summary>
    Friend Function InsGralOle(ByVal xTbl As String, ByVal InsCpos As String, ByVal InsVal As String, ByVal xBase As String) As Boolean
        InsGralOle = False
        Try
            ConectarAccess(xBase)

            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("INSERT INTO " + xTbl + " (" + InsCpos + ") VALUES (" + InsVal + ");", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            NombreTabla = xTbl
            InsGralOle = True
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when the table is empty, the column is all null, or the query fails. A caller
    ''' cannot tell those cases from a real maximum of 0 without checking Resul.
    ''' </summary>
    Friend Function MiMax(ByVal xTbl As String, ByVal CpoMax As String) As Long
        MiMax = 0
        Try
            ConectarMy()
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter("SELECT MAX(" + CpoMax + ") FROM " + xTbl + "", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            ' An aggregate always returns one row, so this guard and the loop below deal with a
            ' single row.
            If GDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In GDataSet.Tables(xTbl).Rows
                ' MAX over no rows yields NULL; leaving here keeps the 0 set above.
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                ' Conversion to Int64 means a fractional maximum such as 7.6 comes back rounded to
                ' 8.
                MiMax = CType(mRow.Item(0), Int64)
            Next
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Same logic as MiMax for an Access base. The value is converted implicitly to Long, so
    ''' fractional results are rounded here too.
    ''' </summary>
    Friend Function MiMaxOle(ByVal xTbl As String, ByVal CpoMax As String, ByVal xBase As String) As Long
        MiMaxOle = 0
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("SELECT MAX(" + CpoMax + ") FROM " + xTbl + "", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            If dbDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In dbDataSet.Tables(xTbl).Rows
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                MiMaxOle = mRow.Item(0)
            Next
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Mirror of MiMaxOle using MIN; 0 is also returned when there are no rows or no non-null
    ''' values.
    ''' </summary>
    Friend Function MiMinOle(ByVal xTbl As String, ByVal CpoMin As String, ByVal xBase As String) As Long
        MiMinOle = 0
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("SELECT MIN(" + CpoMin + ") FROM " + xTbl + "", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            If dbDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In dbDataSet.Tables(xTbl).Rows
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                MiMinOle = mRow.Item(0)
            Next
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' COUNT(CpoQ) counts only non-null values of that column, while "*" counts rows. cWW is
    ''' appended verbatim, so it must carry its own WHERE keyword. Errors go through Menbox and
    ''' leave Resul unchanged.
    ''' </summary>
    Friend Function CuantosMy(ByVal xTbl As String, ByVal CpoQ As String, ByVal cWW As String) As Long
        CuantosMy = 0
        Try
            ConectarMy()
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter("SELECT COUNT(" + CpoQ + ") FROM " + xTbl + " " + cWW + "", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            If GDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In GDataSet.Tables(xTbl).Rows
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                CuantosMy = mRow.Item(0)
            Next
        Catch xE As Exception
            Menbox(xE.Message)
        End Try
    End Function

    ''' <summary>
    ''' Access counterpart of CuantosMy; an error returns 0, sets Resul and shows a box.
    ''' </summary>
    Friend Function CuantosOle(ByVal xTbl As String, ByVal CpoQ As String, ByVal cWW As String, ByVal xBase As String) As Long
        CuantosOle = 0
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("SELECT COUNT(" + CpoQ + ") FROM " + xTbl + " " + cWW + "", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            If dbDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In dbDataSet.Tables(xTbl).Rows
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                CuantosOle = mRow.Item(0)
            Next
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as text, or "Nulo" when there are no rows, the
    ''' cell is null, or the query fails. On success Resul also receives the raw cell; on failure it
    ''' receives the error message. It fills a local DataSet, so GDataSet is left as it was, but
    ''' GDataAdapter is replaced.
    ''' </summary>
    Friend Function SelectValorMy(ByVal xTbl As String, ByVal CadenaSelect As String) As String
        SelectValorMy = "Nulo"
        Try
            Resul = ""
            ConectarMy()
            Dim MiSet As New DataSet
            GDataAdapter = New MySqlDataAdapter(CadenaSelect, CxEvnevia)
            ' The command builder attaches to GDataAdapter, which lets a later Update on that
            ' adapter generate its insert, update and delete commands from this SELECT.
            Dim mCommandBuilder As New MySqlCommandBuilder(GDataAdapter)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(MiSet, xTbl)
            GNombreTabla = xTbl
            Dim mcont As Integer = 0
            For Each MiRow As DataRow In MiSet.Tables(xTbl).Rows
                mcont += 1
                ' Only the first row counts; the counter stops the loop as soon as a second row
                ' appears.
                If mcont > 1 Then : Exit For : End If
                If IsDBNull(MiRow.Item(0)) = True Then
                    SelectValorMy = "Nulo"
                Else
                    SelectValorMy = (MiRow.Item(0)).ToString
                    Resul = MiRow.Item(0)
                End If
            Next
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Loads CadenaSelect into GDataSet under the name xTbl, without key schema, and reports only
    ''' success. Callers read the rows from GDataSet.Tables(xTbl) afterwards, as EditFechaEnGrid
    ''' does.
    ''' </summary>
    Friend Function MyValor(ByVal xTbl As String, ByVal CadenaSelect As String) As Boolean
        MyValor = False
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter(CadenaSelect, CxEvnevia)
            GDataAdapter.Fill(GDataSet, xTbl)
            MyValor = True
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns False both for an empty result and for an error. Only the error case rewrites Resul,
    ''' so after an empty result Resul still holds whatever an earlier call left there.
    ''' </summary>
    Friend Function SelectSinGridMy(ByVal xTbl As String, ByVal CadenaSelect As String) As Boolean
        SelectSinGridMy = False
        Try
            ConectarMy()
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter(CadenaSelect, CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            If GDataSet.Tables(xTbl).Rows.Count = 0 Then
                Exit Function
            End If
            NombreTabla = xTbl
            SelectSinGridMy = True
            ' Marker text that tells callers the query returned at least one row.
            Resul = ">0"
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Unlike SelectSinGridMy, this returns True even when the query returns no rows; only an
    ''' exception yields False.
    ''' </summary>
    Friend Function SelectSinGridOle(ByVal xTbl As String, ByVal CadenaSelect As String, ByVal xBase As String) As Boolean
        SelectSinGridOle = False
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter(CadenaSelect, VCxACCESS)
            ' dbBuilder is kept in a shared field, so a later dbDataAdapter.Update on dbDataSet
            ' can generate its commands from this SELECT.
            dbBuilder = New OleDb.OleDbCommandBuilder(dbDataAdapter)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            SelectSinGridOle = True
        Catch xE As Exception
            Resul = xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Access counterpart of SelectValorMy. Resul is cleared before the Try, so it is "" after an
    ''' empty or null result. The filled set stays in the shared dbDataSet rather than in a local
    ''' one.
    ''' </summary>
    Friend Function SelectValorOle(ByVal xTbl As String, ByVal CadenaSelect As String, ByVal xBase As String) As String
        SelectValorOle = "Nulo"
        Resul = ""
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter(CadenaSelect, VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            Dim mcont As Integer = 0
            For Each mRow As DataRow In dbDataSet.Tables(xTbl).Rows
                mcont += 1
                If mcont > 1 Then : Exit For : End If
                If IsDBNull(mRow.Item(0)) = True Then
                    SelectValorOle = "Nulo"
                Else
                    SelectValorOle = (mRow.Item(0)).ToString
                    Resul = mRow.Item(0)
                End If
            Next
        Catch xE As Exception
            Resul = xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Runs any statement and keeps its result, if any, in GDataSet under xTbl, recording xTbl in
    ''' NombreTabla on success.
    ''' </summary>
    Friend Function MandaCommand(ByVal xTbl As String, ByVal CadenaSelect As String) As Boolean
        MandaCommand = False
        Try
            ConectarMy()
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter(CadenaSelect, CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            NombreTabla = xTbl
            MandaCommand = True
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' The fallback depends on Tipo: "INT" and "FECH" return VariantType.Empty, and anything else
    ''' returns VariantType.Null. The first non-null cell is converted to the VariantType return
    ''' type. A cell that cannot be converted raises an exception, and the Catch restores the same
    ''' fallback.
    ''' </summary>
    Friend Function MyValHoop(ByVal Tipo As String, ByVal xTbl As String, ByVal CadenaSelect As String) As VariantType
        If Tipo = "INT" Or Tipo = "FECH" Then : MyValHoop = VariantType.Empty : Else : MyValHoop = VariantType.Null : End If
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter(CadenaSelect, CxEvnevia)
            GDataAdapter.Fill(GDataSet, xTbl)
            Dim mcont As Integer = 0
            For Each uRow As DataRow In GDataSet.Tables(xTbl).Rows
                mcont += 1
                If mcont > 1 Then : Exit For : End If
                ' A null first cell keeps the fallback chosen above, and ResulVariant is left
                ' unchanged.
                If IsDBNull(uRow.Item(0)) = True Then : Exit For : End If
                MyValHoop = uRow.Item(0)
                ResulVariant = uRow.Item(0)
            Next
        Catch xE As Exception
            If Tipo = "INT" Or Tipo = "FECH" Then : MyValHoop = VariantType.Empty : Else : MyValHoop = VariantType.Null : End If
        End Try
    End Function

    ''' <summary>
    ''' Runs any statement against the Access base xBase and leaves its result in dbDataSet under
    ''' xTbl.
    ''' </summary>
    Friend Function MandaComOle(ByVal xTbl As String, ByVal CadenaSelect As String, ByVal xBase As String) As Boolean
        MandaComOle = False
        Try
            ConectarAccess(xBase)
            ' Recorded right after connecting, so BaseActi changes even when the statement itself
            ' then fails.
            BaseActi = xBase
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter(CadenaSelect, VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            MandaComOle = True
        Catch xE As Exception
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows. The affected-row count from ExecuteNonQuery is
    ''' discarded, so True only means no exception.
    ''' </summary>
    Friend Function ExecuteMy(ByVal StrExeCommand As String) As Boolean
        ExecuteMy = False
        Try
            ConectarMy()
            Dim mSort As New MySqlCommand(StrExeCommand, CxEvnevia)
            mSort.ExecuteNonQuery()
            ExecuteMy = True
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Reads every row but overwrites Resul each time, so Resul ends up as the first column of the
    ''' last row, or "" when there are no rows. On failure Resul holds the error message instead.
    ''' </summary>
    Friend Function ExecuteConResul(ByVal StrExeCommand As String) As Boolean
        ExecuteConResul = False
        Resul = ""
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            Dim MyCommand As New MySqlCommand(StrExeCommand, CxEvnevia)
            Dim xreader As MySqlDataReader
            xreader = MyCommand.ExecuteReader()
            ' The inner Finally closes the reader even if Read throws, so the shared connection is
            ' free for the next command.
            Try
                While xreader.Read()
                    Resul = (xreader(0)).ToString
                End While
            Finally
                xreader.Close()
            End Try
            ExecuteConResul = True

        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Builds a fresh DataTable from local objects, leaving GDataSet and GDataAdapter untouched.
    ''' Returns Nothing with the message in Resul on failure. GridNoEditable and AddComboBoxColumns
    ''' rely on it for their data.
    ''' </summary>
    Friend Function Populate(ByVal sqlCommand As String) As DataTable
        Try
            ConectarMy()
            Dim sqlDataAdapter As MySqlDataAdapter
            Dim sqlCmd As New MySqlCommand(sqlCommand, CxEvnevia)
            sqlDataAdapter = New MySqlDataAdapter()
            sqlDataAdapter.SelectCommand = sqlCmd
            Dim table As New DataTable
            ' The invariant culture makes the table's sorting and filtering independent of the
            ' machine's regional settings.
            table.Locale = System.Globalization.CultureInfo.InvariantCulture
            sqlDataAdapter.Fill(table)
            Populate = table
        Catch xE As Exception
            Populate = Nothing
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Access counterpart of Populate; it returns Nothing with the message in Resul when connecting
    ''' or filling fails.
    ''' </summary>
    Friend Function PopulateOle(ByVal mCommand As String, ByVal xBase As String) As DataTable
        Try
            PopulateOle = Nothing
            Dim table As DataTable
            Dim sqlDataAdapter As OleDb.OleDbDataAdapter
            ConectarAccess(xBase)
            sqlDataAdapter = New OleDb.OleDbDataAdapter(mCommand, VCxACCESS)
            table = New DataTable
            table.Locale = System.Globalization.CultureInfo.InvariantCulture
            sqlDataAdapter.Fill(table)
            PopulateOle = table
        Catch xE As Exception
            PopulateOle = Nothing
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns a boxed Boolean. It loads the whole table,
    ''' with no row limit, into a read-only grid.
    ''' </summary>
    Friend Function GridAccessNoEditable(ByVal MDG As DataGridView, ByVal mTbl As String, ByVal xBase As String)
        ' Esta se usa para poner bases de Access no editables
        GridAccessNoEditable = False
        Try
            Dim MiSet As New DataSet
            With MDG
                ' The grid is hidden while it is rebound. If anything below throws, it stays
                ' hidden and the function returns False.
                .Visible = False : .DataSource = Nothing : .VirtualMode = True
                .AutoSize = True
                ConectarAccess(xBase)
                Dim MyOle As New OleDb.OleDbDataAdapter("SELECT * FROM " + mTbl + "", VCxACCESS)
                MyOle.Fill(MiSet)
                .DataSource = MiSet.Tables(0)
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                .AllowUserToAddRows = False : .AllowUserToDeleteRows = False : .AllowUserToOrderColumns = True : .AllowUserToResizeColumns = True : .Visible = True
            End With
            GridAccessNoEditable = True
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' SUM over no matching rows yields NULL, which returns 0, the same as a real total of zero. WW
    ''' is appended verbatim and must include its own WHERE.
    ''' </summary>
    Friend Function mySuma(ByVal xTbl As String, ByVal CpoSum As String, ByVal WW As String) As Decimal
        mySuma = 0
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter("SELECT SUM(" + CpoSum + ") FROM " + xTbl + " " + WW + "", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            If GDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In GDataSet.Tables(xTbl).Rows
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                mySuma = mRow.Item(0)
            Next
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Access counterpart of mySuma; an error returns 0, sets Resul and shows a box.
    ''' </summary>
    Friend Function SumaOle(ByVal xTbl As String, ByVal CpoSum As String, ByVal WW As String, ByVal xBase As String) As Decimal
        SumaOle = 0
        Try
            ConectarAccess(xBase)
            dbDataSet = New DataSet
            dbDataAdapter = New OleDb.OleDbDataAdapter("SELECT SUM(" + CpoSum + ") FROM " + xTbl + " " + WW + "", VCxACCESS)
            dbDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            dbDataAdapter.Fill(dbDataSet, xTbl)
            If dbDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In dbDataSet.Tables(xTbl).Rows
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                SumaOle = mRow.Item(0)
            Next
        Catch xE As Exception
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
            MsgBox(xE.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Selects Fac1 and Fac2 from each matching row and combines them with Ope. Every row
    ''' overwrites the result, so the value returned comes from the last row processed. For example,
    ''' rows (10, 4) and (6, 3) with "-" return 3.
    ''' </summary>
    Friend Function OperaDosFactores(ByVal xTbl As String, ByVal Fac1 As String, ByVal Ope As String, ByVal Fac2 As String, ByVal CpoRes As String, ByVal WW As String) As Decimal
        OperaDosFactores = 0
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter("SELECT " + Fac1 + ", " + Fac2 + " AS Neto FROM " + xTbl + " " + WW + "", CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(GDataSet, xTbl)
            If GDataSet.Tables(xTbl).Rows.Count = 0 Then : Exit Function : End If
            For Each mRow As DataRow In GDataSet.Tables(xTbl).Rows
                ' A null first factor stops processing and returns the result of the previous row,
                ' or 0 if there was none.
                If IsDBNull(mRow.Item(0)) = True Then : Exit Function : End If
                Select Case Ope
                    Case "+"
                        OperaDosFactores = CDec(mRow.Item(0)) + CDec(mRow.Item(1))
                    Case "-"
                        OperaDosFactores = CDec(mRow.Item(0)) - CDec(mRow.Item(1))
                    Case "*"
                        OperaDosFactores = CDec(mRow.Item(0)) * CDec(mRow.Item(1))
                    Case "/"
                        ' A zero divisor also stops processing early, keeping the previous row's
                        ' result instead of raising a division error.
                        If CDec(mRow.Item(1)) = 0 Then : Exit Function : End If
                        OperaDosFactores = CDec(mRow.Item(0)) / CDec(mRow.Item(1))
                End Select
            Next
        Catch xE As Exception
            ' An Ope other than the four symbols handled above leaves the result at 0, since no
            ' Case matches.
            Resul = "Error en Comando:" + ControlChars.NewLine + xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Fills the separate shared rDataSet, so GDataSet is not disturbed. False means either no rows
    ''' or an error, and only the error case sets Resul.
    ''' </summary>
    Friend Function SelectPaRelacion(ByVal xTbl As String, ByVal CadenaSelect As String) As Boolean
        SelectPaRelacion = False
        Try
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            rDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter(CadenaSelect, CxEvnevia)
            GDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            GDataAdapter.Fill(rDataSet, xTbl)
            If rDataSet.Tables(xTbl).Rows.Count = 0 Then
                Exit Function
            End If
            SelectPaRelacion = True
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Shows at most MyLimit rows of mTbl in a read-only grid. With MyLimit still at 0 the query
    ''' returns no rows.
    ''' </summary>
    Friend Function GridNoEditable(ByVal MDG As DataGridView, ByVal mTbl As String)
        GridNoEditable = False
        Try
            With MDG
                .Visible = False : .DataSource = Nothing : .VirtualMode = True
                .AutoSize = True
                .DataSource = Populate("SELECT * FROM " + mTbl + " LIMIT " + CStr(MyLimit) + "")
                ' When Populate failed, the grid is left hidden and empty, and the function
                ' returns False with Populate's message in Resul.
                If .DataSource Is Nothing Then : Exit Function : End If
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                .AllowUserToAddRows = False : .AllowUserToDeleteRows = False : .AllowUserToOrderColumns = True : .AllowUserToResizeColumns = True : .Visible = True
            End With
            GridNoEditable = True
        Catch xE As Exception
            Resul = xE.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the first cell of the first row. A default MySqlDateTime comes back when there are
    ''' no rows or on any error, including a cell the provider did not deliver as a MySqlDateTime.
    ''' </summary>
    Friend Function SelectValorFecha(ByVal xTbl As String, ByVal StringSelect As String) As MySqlDateTime
        Try
            SelectValorFecha = New MySqlDateTime
            If CxEvnevia.State.ToString <> "Open" Then
                ConectarMy()
            End If
            GDataSet = New DataSet
            GDataAdapter = New MySqlDataAdapter(StringSelect, CxEvnevia)
            GDataAdapter.Fill(GDataSet, xTbl)
            If GDataSet.Tables(xTbl).Rows.Count < 1 Then : Exit Function : End If
            Dim UnRow As DataRow = GDataSet.Tables(xTbl).Rows(0)
            SelectValorFecha = CType(UnRow.Item(0), MySqlDateTime)
        Catch xE As Exception
            SelectValorFecha = New MySqlDateTime
            Menbox(xE.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the date for the row whose CpoId equals ValId, then reads the stored value back and
    ''' returns it. Only the value travels as a parameter; the table, column and id are spliced into
    ''' the text.
    ''' </summary>
    Friend Function EditFechaEnGrid(ByVal mValUp As String, ByVal mTbl As String, ByVal mCpo As String, ByVal CpoId As String, ByVal ValId As Long) As MySqlDateTime
        Try
            mValUp = QuitaHora(mValUp)
            MiBool = False
            Try
                ConectarMy()
                Dim UpCmd As New MySqlCommand("UPDATE " + mTbl + " SET " + mCpo + " = @ValUp WHERE " + CpoId + " = " + CStr(ValId) + ";", CxEvnevia)
                UpCmd.Parameters.AddWithValue("@ValUp", mValUp)
                UpCmd.ExecuteNonQuery()
                MiBool = True
            Catch xUpE As Exception
                MsgBox(xUpE.Message, MsgBoxStyle.OkOnly, "Error")
            End Try
            ' MiBool is overwritten here with the read's outcome, so after this line it no longer
            ' reflects whether the update succeeded.
            MiBool = MyValor("" + mTbl + "", "SELECT " + mCpo + " FROM " + mTbl + " WHERE " + CpoId + " = " + CStr(ValId) + "")
            Dim mcont As Integer = 0
            For Each mRow As DataRow In GDataSet.Tables(mTbl).Rows
                mcont += 1
                If mcont > 1 Then : Exit For : End If
                ' When the row is missing or the stored value is null, nothing is assigned and the
                ' default MySqlDateTime is returned.
                If IsDBNull(mRow.Item(0)) = False Then
                    EditFechaEnGrid = mRow.Item(0)
                End If
            Next
        Catch xE As Exception
            Menbox(xE.Message)
        End Try
    End Function

    ''' <summary>
    ''' Puts a combo column in front of grid column strCol, filled with mValor/mTx pairs from mTbl
    ''' sorted by mOr. The link is recorded in the first slot that is empty or already belongs to
    ''' strCol, so calling again for the same column reuses its slot.
    ''' </summary>
    Friend Sub AddComboBoxColumns(ByVal mDG As DataGridView, ByVal strCol As String, ByVal mValor As String, ByVal mTx As String, ByVal mTbl As String, ByVal mOr As String)
        Dim MiEspacio As Integer = -1
        For n As Integer = 0 To UBound(ColCBNum)
            ' Unused slots hold Nothing, which compares equal to "" in Visual Basic, so they count
            ' as free.
            If TblCombo(n) = "" Or ColCBNum(n) = strCol Then : MiEspacio = n : Exit For : End If
        Next
        ' When all 100 slots are taken by other columns, nothing is added.
        If MiEspacio = -1 Then : Exit Sub : End If
        ColCBNum(MiEspacio) = strCol
        Dim column As DataGridViewComboBoxColumn = CreateComboBoxColumn(mDG, strCol)
        With column
            .DataSource = Populate("SELECT " + mValor + ", " + mTx + " FROM " + mTbl + " ORDER BY " + mOr + "")
            .ValueMember = mValor : .DisplayMember = mTx : ColCBTx(MiEspacio) = .Name
            ' When mTbl contains a space, for example "clientes c", only the text before it
            ' ("clientes") is recorded. InStr returns 0 when there is no space, which compares
            ' equal to Nothing and selects the Else branch.
            If Not InStr(mTbl, " ") = Nothing Then : TblCombo(MiEspacio) = Left(mTbl, InStr(mTbl, " ") - 1) : Else : TblCombo(MiEspacio) = mTbl : End If
            CpoIdCombo(MiEspacio) = mValor : CpoTxCombo(MiEspacio) = mTx
        End With
        ' Inserting at the original column's index places the combo just before it and shifts the
        ' original one position to the right.
        mDG.Columns.Insert(mDG.Columns(strCol).Index, column)
        If VerColOri = False Then : mDG.Columns(strCol).Visible = False : End If
    End Sub

    ''' <summary>
    ''' Both columns share DataPropertyName, so choosing an entry in the combo writes its value into
    ''' the same field as the original column. The combo takes the name "Selec " plus the column
    ''' name, for example "Selec idCliente".
    ''' </summary>
    Friend Function CreateComboBoxColumn(ByVal mDG As DataGridView, ByVal strCol As String) As DataGridViewComboBoxColumn
        Dim column As New DataGridViewComboBoxColumn
        With column
            .DataPropertyName = strCol : .HeaderText = strCol : .Name = "Selec " + strCol + "" : .DropDownWidth = 160
            .Width = 90 : .MaxDropDownItems = 10 : .FlatStyle = FlatStyle.Flat
        End With
        Return column
    End Function

End Module
