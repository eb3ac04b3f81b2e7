<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LBListadoTitulo As System.Windows.Forms.Label
    Friend WithEvents TxFilLegajo As System.Windows.Forms.TextBox
    Friend WithEvents TxFilDocumento As System.Windows.Forms.TextBox
    Friend WithEvents TxFilApYNom As System.Windows.Forms.TextBox
    Friend WithEvents CBCohortes As System.Windows.Forms.ComboBox
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DGAlumnos As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxHijos As System.Windows.Forms.TextBox
    Friend WithEvents TxHsSemanales As System.Windows.Forms.TextBox
    Friend WithEvents TxLugarOcupacion As System.Windows.Forms.TextBox
    Friend WithEvents TxOcupacion As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxOtrosEstudios As System.Windows.Forms.TextBox
    Friend WithEvents TxPciaEnsMedia As System.Windows.Forms.TextBox
    Friend WithEvents TxEscEnsMedia As System.Windows.Forms.TextBox
    Friend WithEvents TxTituloEnsMedia As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxTelefonoLinea As System.Windows.Forms.TextBox
    Friend WithEvents TxCelular As System.Windows.Forms.TextBox
    Friend WithEvents TxLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents TxDomicilio As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxCohorte As System.Windows.Forms.TextBox
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents TxNacionalidad As System.Windows.Forms.TextBox
    Friend WithEvents TxEmail As System.Windows.Forms.TextBox
    Friend WithEvents TxNroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents LBEdad As System.Windows.Forms.Label
    Friend WithEvents TxFechaNacimiento As System.Windows.Forms.TextBox
    Friend WithEvents TxApellidoyNombres As System.Windows.Forms.TextBox
    Friend WithEvents LBLegajo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BtnAgregarAlumno As System.Windows.Forms.Button
    Friend WithEvents BtnModificar As System.Windows.Forms.Button
    Friend WithEvents BtnQuitarFiltros As System.Windows.Forms.Button
    Friend WithEvents TxAnioEnsMedia As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxLugarDeNacimiento As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CHEgreso As System.Windows.Forms.CheckBox
    Friend WithEvents TxFechaEgreso As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxCodCarrera As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents BtnAgregarFoto As System.Windows.Forms.Button
    Friend WithEvents BtnGuardaFoto As System.Windows.Forms.Button
    Friend WithEvents CBModifCarrera As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LBAyuda As System.Windows.Forms.Label
    Friend WithEvents BtnEnviarAEgresados As System.Windows.Forms.Button
    Friend WithEvents BtnEliminarAlumno As System.Windows.Forms.Button
    Friend WithEvents BtnDesactivarAlumno As System.Windows.Forms.Button
    Friend WithEvents LBOrigen As System.Windows.Forms.Label
End Class
