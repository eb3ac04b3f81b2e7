Imports System.Reflection
Imports MySql.Data.MySqlClient

' One job at a time: the program keeps its session in module globals.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Answers the modal windows a job opens (message boxes, dialogs) from a timer on the UI thread and keeps the message
' boxes' texts. A Yes/No box takes the next answer ("S" or "N"), or Yes when SiPorDefecto, else it is closed (No);
' other boxes are closed. A dialog goes to Atiende, which answers it; without Atiende an input box takes the next answer.
Friend Class Modales
    Implements IDisposable
    Friend ReadOnly Textos As New List(Of String)
    Private ReadOnly Atiende As Action(Of Form)
    Private ReadOnly Cola As Queue(Of String)
    Private ReadOnly SiPorDefecto As Boolean
    Private ReadOnly Reloj As New Timer With {.Interval = 150}

    Friend Sub New(Optional atiende As Action(Of Form) = Nothing, Optional respuestas As String() = Nothing, Optional siPorDefecto As Boolean = False)
        Me.Atiende = atiende
        Me.SiPorDefecto = siPorDefecto
        Cola = New Queue(Of String)(If(respuestas, {}))
        AddHandler Reloj.Tick, AddressOf Revisa
        Reloj.Start()
    End Sub

    Private Sub Revisa(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
            Dim Botones = f.Controls.OfType(Of Button)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Textos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                If Botones.Any(Function(b) b.Text = "Yes") AndAlso (Cola.Count > 0 OrElse SiPorDefecto) Then
                    Botones.First(Function(b) b.Text = If(Cola.Count = 0 OrElse Cola.Dequeue() = "S", "Yes", "No")).PerformClick()
                Else
                    f.Close()
                End If
            ElseIf Atiende IsNot Nothing Then
                Atiende(f)
            ElseIf Cola.Count > 0 Then
                f.Controls.OfType(Of TextBox)().First().Text = Cola.Dequeue()
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    Friend ReadOnly Property Todo As String
        Get
            Return String.Join(" | ", Textos)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Stop()
        Reloj.Dispose()
    End Sub
End Class

' The database, reached as the program reaches it (MisParametros), for the tests' own rows and checks.
Friend Module Bd
    Private Function Comando(sql As String, valores As Object()) As MySqlCommand
        Dim Cx As New MySqlConnection(MConexiones.mStrConn.ConnectionString)
        Cx.Open()
        Dim Cmd As New MySqlCommand(sql, Cx)
        For i = 0 To valores.Length - 1
            Cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return Cmd
    End Function

    Friend Sub Ejecuta(sql As String, ParamArray valores As Object())
        Using Cmd = Comando(sql, valores)
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
        End Using
    End Sub

    Friend Function Valor(sql As String, ParamArray valores As Object()) As Object
        Using Cmd = Comando(sql, valores)
            Valor = Cmd.ExecuteScalar()
            Cmd.Connection.Close()
        End Using
    End Function

    Friend Function Filas(sql As String, ParamArray valores As Object()) As DataTable
        Filas = New DataTable
        Using Cmd = Comando(sql, valores)
            Call New MySqlDataAdapter(Cmd).Fill(Filas)
            Cmd.Connection.Close()
        End Using
    End Function

    ' Empties the given evnevia tables (the lookup tables stay as db/ loads them).
    Friend Sub Vacia(ParamArray tablas As String())
        For Each t In tablas
            Ejecuta("DELETE FROM evnevia." & t)
        Next
    End Sub
End Module

' What the start does, without the seat-licence check: FPrincipal.Inicio, then a login through the login form
' (FPrincipal.Ingreso), as a user of the given profile that the test creates.
Friend Module Sesion
    Friend Principal As FPrincipal

    ' Every item of the main menu, in each of its groups.
    Friend Function Opciones() As IEnumerable(Of ToolStripItem)
        Return Principal.MenuPrincipal.Items.Cast(Of ToolStripMenuItem).SelectMany(Function(g) g.DropDownItems.Cast(Of ToolStripItem))
    End Function

    Friend Sub Inicia()
        Principal = New FPrincipal
        Principal.Inicio()
        ' The program's settings from its app.config, which Mono reads from the entry program's .config (here the test host's).
        For Each s As Configuration.SettingElement In CType(Configuration.ConfigurationManager.GetSection("applicationSettings/CalriLia.My.MySettings"), Configuration.ClientSettingsSection).Settings
            CalriLia.My.MySettings.Default(s.Name) = s.Value.ValueXml.InnerText
        Next
        ' A developer may point the tests at a server of their own; the program itself reads My.Settings.
        If Environment.GetEnvironmentVariable("CALRILIA_BD") <> "" Then MConexiones.mStrConn.Server = Environment.GetEnvironmentVariable("CALRILIA_BD")
    End Sub

    ' Creates the user (staff log in by DNI, teachers and students by user name) and logs in through FUsuariosLoguin.
    Friend Sub Entra(perfil As String, dni As String, Optional apeyNom As String = "PRUEBA, Usuario")
        Inicia()
        Bd.Ejecuta("DELETE FROM evnevia.usuarios WHERE DNI = @p0 OR Usuario = @p1", dni, "u" & dni)
        Bd.Ejecuta("INSERT INTO evnevia.usuarios (Usuario, Clave, Perfil, ApeyNom, DNI, Email) VALUES (@p0, 'Clave1234', @p1, @p2, @p3, 'prueba@correo.com')", "u" & dni, perfil, apeyNom, dni)
        Dim Ingreso As String = If(perfil = "PRO" OrElse perfil = "ALU", "u" & dni, dni)
        Using New Modales(Sub(f)
                                        Dim Login = TryCast(f, FUsuariosLoguin)
                                        If Login Is Nothing Then Exit Sub
                                        Login.TxUser.Text = Ingreso
                                        Login.TxClave.Text = "Clave1234"
                                        Login.BtnAceptar.PerformClick()
                                    End Sub)
            Principal.Ingreso()
        End Using
    End Sub
End Module
