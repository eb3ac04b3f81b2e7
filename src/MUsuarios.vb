''' <summary>
''' Checks logins and registration eligibility against tables in the evnevia schema and stores the
''' result in module-level session fields that other code reads. ChequeaUsuario and ControlUsuario
''' clear those fields and then fill them from a single matching usuarios row. EsProfeOAlu,
''' EsGestion and EsComunidad first reject a DNI that already has a usuarios row, then search the
''' role tables to set Perfil. On refusal they leave a reason text in MiBox. Every query is built by
''' string concatenation, with each input passed through SqlTx, and TomaPerfilNro turns a profile
''' code into its number.
''' </summary>
Module MUsuarios

#Region "FXL"
    Friend NewRegistro As Boolean
    Friend IdUser As Long
    Friend Usuario As String
    Friend ClaveUser As String
    ''' <summary>
    ''' Profile code such as PRO or ALU; PerfilNro holds its number from TomaPerfilNro.
    ''' </summary>
    Friend Perfil As String
    Friend PerfilNro As Integer
    Friend UserDNI, UserMail, UserCompleto As String
    Friend UserEq1, UserEq2, UserEq3 As String
    ''' <summary>
    ''' Both login functions set this to 1 and set fxInstiTx to the same fixed text.
    ''' </summary>
    Friend fxInsti As Integer
    Friend fxInstiTx As String
    Friend UserValidado As Boolean
    ''' <summary>
    ''' When True, ControlUsuario skips the database and returns True for a fixed DES identity.
    ''' </summary>
    Friend UserDesa As Boolean
    Friend fxDire As Boolean
    Friend fxRSys As Boolean
    Friend fxRege As Boolean
    Friend fxSecre As Boolean
    Friend fxBede As Boolean
    Friend fxProf As Boolean
    Friend fxAlum As Boolean
    Friend fxASol As Boolean
    Friend wUser, Tipeo, Tipeo1 As String
#End Region

#Region "XNgl"
    Friend NewUserValido As Boolean = False
    Friend NewClave As String = ""

#End Region
    ''' <summary>
    ''' Mirrors ChequeaUsuario's result: "NoValido" unless every check passes, then "Adelante".
    ''' </summary>
    Friend ResuLogin As String
    ''' <summary>
    ''' Matches username and password against usuarios, limited to the PRO and ALU profiles. Returns
    ''' "Adelante" only when exactly one row matches and its DNI, Perfil, ApeyNom and Email are all
    ''' present and non-empty.
    ''' </summary>
    Friend Function ChequeaUsuario(XU As String, XC As String) As String
        Dim Resu As String
        Try
            ' Clears the previous session first, so every early exit returns with empty identity
            ' fields.
            ResuLogin = "NoValido" : Resu = "NoValido" : Perfil = "" : PerfilNro = 0 : UserDNI = "" : DNI = "" : Usuario = "" : UserCompleto = "" : UserMail = "" : Profesor = "" : IdP = 0
            If XU = "" Or XC = "" Then GoTo Salida
            MiBool = SelectSinGridMy("Usuarios", "SELECT IdUser, Perfil, ApeyNom, DNI, Email FROM evnevia.usuarios WHERE Usuario = '" & SqlTx(XU) & "' AND Clave = '" & SqlTx(XC) & "' AND (Perfil='PRO' OR Perfil='ALU')")
            If MiBool = False Then Menbox("Usuario o contraseña inválido") : GoTo Salida
            ' Duplicate matching rows are treated as a data error, not as a login.
            If GDataSet.Tables("Usuarios").Rows.Count > 1 Then Menbox("Error de registro de usuario [Multiplicidad de perfiles]") : GoTo Salida
            If GDataSet.Tables("Usuarios").Rows.Count = 1 Then
                With GDataSet.Tables("Usuarios").Rows(0)
                    ' These are set before the field checks below, so a later rejection leaves
                    ' IdUser, Usuario and the institution filled while the result stays NoValido.
                    IdUser = CLng(.Item("IdUser")) : Usuario = XU : fxInsti = 1 : fxInstiTx = "Colegio Modelo 9 - Región Central"
                    ' The DBNull test runs first, so the empty-string comparison only sees real
                    ' values.
                    If IsDBNull(.Item("DNI")) = True Then Menbox("Error de registro de usuario [DNI Nulo]") : GoTo Salida
                    If .Item("DNI") = "" Then Menbox("Error de registro de usuario [DNI Nulo]") : GoTo Salida
                    UserDNI = .Item("DNI") : DNI = .Item("DNI")
                    If IsDBNull(.Item("Perfil")) = True Then Menbox("Error de registro de usuario [Perfil Nulo]") : GoTo Salida
                    ' Repeats the query's PRO/ALU filter on the row that was returned.
                    If .Item("Perfil") <> "ALU" AndAlso .Item("Perfil") <> "PRO" Then Menbox("Error de registro de usuario [Perfil NO Válido]") : GoTo Salida
                    If .Item("Perfil") = "PRO" Then
                        Perfil = .Item("Perfil") : PerfilNro = TomaPerfilNro(Perfil)
                        ' For a teacher, IdP and the display name come from profesores by DNI,
                        ' through two separate single-value queries.
                        IdP = SelectValorMy("xprofe", "SELECT IdP FROM evnevia.profesores WHERE DNI = '" & SqlTx(DNI) & "'") : ApyNom = SelectValorMy("xprofe1", "SELECT Profesor FROM evnevia.profesores WHERE DNI = '" & SqlTx(DNI) & "'") : Profesor = ApyNom
                    ElseIf .Item("Perfil") = "ALU" Then
                        Perfil = .Item("Perfil") : PerfilNro = TomaPerfilNro(Perfil)
                    End If
                    If IsDBNull(.Item("ApeyNom")) = True Then Menbox("Error de registro de usuario [Apellido y Nombres Nulo]") : GoTo Salida
                    If .Item("ApeyNom") = "" Then Menbox("Error de registro de usuario [Apellido y Nombres Nulo]") : GoTo Salida
                    UserCompleto = .Item("ApeyNom")
                    If IsDBNull(.Item("Email")) = True Then Menbox("Error de registro de usuario [Email No Válido]") : GoTo Salida
                    If .Item("Email") = "" Then Menbox("Error de registro de usuario [Email No Válido]") : GoTo Salida
                    ' Only this line sets success; every GoTo Salida skips it.
                    UserMail = .Item("Email") : ResuLogin = "Adelante" : Resu = "Adelante"
                End With
            End If
Salida:
        Catch ex As Exception
            ' Any exception yields NoValido and shows its message.
            Resu = "NoValido" : Menbox(ex.Message)
        End Try
        Return Resu
    End Function

    ''' <summary>
    ''' Registration check for students and teachers. SelectValorMy answering "Nulo" is treated as
    ''' no row. Any xPerfil other than ALU or PRO falls through and returns False without a message.
    ''' </summary>
    Friend Function EsProfeOAlu(xDNI As String, xPerfil As String) As Boolean
        EsProfeOAlu = False
        Try
            MiBox = SelectValorMy("yaexiste", "SELECT IdUser FROM evnevia.usuarios WHERE DNI = '" & SqlTx(xDNI) & "' AND Perfil='" & SqlTx(xPerfil) & "'")
            ' Only a duplicate under the same profile blocks; one DNI may register under a
            ' different profile.
            If MiBox <> "Nulo" Then Menbox("El documento " & xDNI & " ya está registrado como usuario " & xPerfil & ". Ingrese con usuario y contraseña.") : MiBox = "Ya registrado como usuario de ese perfil" : Return False
            If xPerfil = "ALU" Then
                MiBox = SelectValorMy("xes", "SELECT IdAlum FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "'")
                If MiBox = "Nulo" Then Menbox("El documento " & xDNI & " NO está registrado como alumno en este sistema. Comuníquese con un directivo institucional.") : MiBox = "No registrado como Alumno" : Return False
                Perfil = xPerfil
                Return True
            ElseIf xPerfil = "PRO" Then
                MiBox = SelectValorMy("xes", "SELECT IdP FROM evnevia.profesores WHERE DNI = '" & SqlTx(xDNI) & "'")
                If MiBox = "Nulo" Then Menbox("El documento " & xDNI & " NO está registrado como profesor en este sistema. Comuníquese con un directivo institucional.") : MiBox = "No registrado como Profesor" : Return False
                Perfil = xPerfil
                Return True
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as EsProfeOAlu, but the DNI must appear in directivosyotros with that exact
    ''' Perfil.
    ''' </summary>
    Friend Function EsGestion(xDNI As String, xPerfil As String) As Boolean
        EsGestion = False
        Try
            MiBox = SelectValorMy("yaexiste", "SELECT IdUser FROM evnevia.usuarios WHERE DNI = '" & SqlTx(xDNI) & "' AND Perfil='" & SqlTx(xPerfil) & "'")
            If MiBox <> "Nulo" Then Menbox("El documento " & xDNI & " ya está registrado como usuario " & xPerfil & ". Ingrese con usuario y contraseña.") : MiBox = "Ya registrado como usuario de ese perfil" : Return False
            MiBox = SelectValorMy("xes", "SELECT IdD FROM evnevia.directivosyotros WHERE DNI = '" & SqlTx(xDNI) & "' AND Perfil = '" & SqlTx(xPerfil) & "'")
            If MiBox = "Nulo" Then Menbox("El documento " & xDNI & " NO está registrado como usuario " & xPerfil & ". Comuníquese con un directivo institucional.") : MiBox = "No registrado como Gestión" : Return False
            Perfil = xPerfil
            Return True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Any existing usuarios row blocks, whatever its profile. It then searches directivosyotros,
    ''' profesores and alumnos in that order, and the first hit sets Perfil. A DNI found in both
    ''' profesores and alumnos becomes PRO. No hit returns False with no message.
    ''' </summary>
    Friend Function EsComunidad(xDNI As String) As Boolean
        EsComunidad = False
        Try
            MiBox = SelectValorMy("yaexiste", "SELECT IdUser FROM evnevia.usuarios WHERE DNI = '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then Menbox("El documento indicado ya está registrado como usuario. Ingrese con usuario y contraseña.") : MiBox = "Intenta Doble User" : Return False
            MiBox = SelectValorMy("xes", "SELECT Perfil FROM evnevia.directivosyotros WHERE DNI = '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then Perfil = MiBox : Return True
            MiBox = SelectValorMy("xes2", "SELECT IdP FROM evnevia.profesores WHERE DNI = '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then Perfil = "PRO" : Return True
            MiBox = SelectValorMy("xes3", "SELECT IdAlum FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then Perfil = "ALU" : Return True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Logs in by DNI rather than username: txu is compared with the DNI column. Errors go to Resul
    ''' instead of a message box.
    ''' </summary>
    Friend Function ControlUsuario(txu As String, txcla As String) As Boolean
        ControlUsuario = False
        ' Unlike ChequeaUsuario, this does not clear DNI, UserMail or ResuLogin.
        IdUser = 0 : Usuario = "" : UserCompleto = "" : Perfil = "" : PerfilNro = 0 : UserDNI = "" : Profesor = "" : IdP = 0
        Try
            If UserDesa = True Then
                Perfil = "DES" : PerfilNro = TomaPerfilNro(Perfil) : DNI = "00000000" : Usuario = "Pedro" : UserCompleto = "Pedro Gómez" : fxInsti = 1 : fxInstiTx = "Colegio Modelo 9 - Región Central" : Return True
            End If
            ' Zero matches or duplicates both return False before the row is loaded.
            K = CuantosMy("evnevia.usuarios", "IdUser", "WHERE DNI = '" & SqlTx(txu) & "' AND Clave = '" & SqlTx(txcla) & "'")
            If K <> 1 Then Exit Function
            If Not SelectSinGridMy("Usuarios", "SELECT * FROM evnevia.usuarios WHERE DNI = '" & SqlTx(txu) & "' AND Clave = '" & SqlTx(txcla) & "'") Then Exit Function
            With GDataSet.Tables("Usuarios").Rows(0)
                ' Here Usuario holds the full name, whereas ChequeaUsuario stores the login name.
                IdUser = .Item("IdUser") : Usuario = .Item("ApeyNom") : UserCompleto = Usuario
                ' A null DNI returns False after IdUser and Usuario have already been filled.
                If IsDBNull(.Item("DNI")) = True Then Exit Function Else DNI = .Item("DNI")
                ' A null Perfil still logs in, with Perfil "" and PerfilNro 0.
                If IsDBNull(.Item("Perfil")) = False Then Perfil = .Item("Perfil") : PerfilNro = TomaPerfilNro(Perfil)
                fxInsti = 1 : fxInstiTx = "Colegio Modelo 9 - Región Central"
            End With
            Return True
        Catch ex As Exception
            Resul = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Any exception during the lookup or its conversion to Integer is shown and leaves 0.
    ''' </summary>
    Friend Function TomaPerfilNro(xPer As String) As Integer
        TomaPerfilNro = 0
        Try
            TomaPerfilNro = SelectValorMy("xxx", "SELECT PerfilNro FROM evnevia.perfiles WHERE Perfil = '" & SqlTx(xPer) & "'")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value stays inside its quoted literal: O'Brien
    ''' becomes O''Brien, a\b becomes a\\b. Nothing becomes "".
    ''' </summary>
    Private Function SqlTx(xTx As String) As String
        If xTx Is Nothing Then Return ""
        Return xTx.Replace("\", "\\").Replace("'", "''")
    End Function

#Region "ClaveUsuario"

    ''' <summary>
    ''' Requires at least 8 characters, 2 digits and 2 letters, including one uppercase and one
    ''' lowercase letter. Only the first rule that fails is reported. Symbols count toward the
    ''' length only. "abcdEF12" passes (l=2, N=6, M=2, Mn=4). "abcdefgh" fails at the digit rule.
    ''' </summary>
    Friend Function ClaveValida(xCla As String) As Boolean
        ClaveValida = False
        Try
            ' l counts digits, N letters, M uppercase letters and Mn lowercase letters.
            Dim xPos, l, N, M, Mn As Integer, K0 As String : l = 0 : N = 0 : M = 0 : Mn = 0
            If Len(xCla) < 8 Then Menbox("La clave debe tener al menos 8 caracteres") : Exit Function
            For xPos = 1 To Len(xCla)
                K0 = Mid(xCla, xPos, 1)
                If IsNumeric(K0) Then
                    l = l + 1
                ElseIf Char.IsLetter(K0, 0) Then
                    ' A letter that UCase leaves unchanged counts as uppercase, including letters
                    ' that have no case.
                    N = N + 1 : If K0 = UCase(K0) Then M = M + 1 Else Mn = Mn + 1
                End If
            Next
            If l < 2 Then Menbox("La clave debe tener al menos 2 caracteres numéricos") : Exit Function
            If N < 2 Then Menbox("Al menos 2 caracteres deben ser letras") : Exit Function
            If M = 0 Then Menbox("Al menos 1 carácter debe ser mayúscula") : Exit Function
            If Mn = 0 Then Menbox("Al menos 1 carácter debe ser minúscula") : Exit Function
            Return True
        Catch ex As Exception
            Resul = ex.Message
        End Try
    End Function

#End Region

End Module
