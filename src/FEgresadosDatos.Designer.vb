<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEgresadosDatos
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

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BtnCerrar As Button
    Friend WithEvents LBListadoTitulo As Label
    Friend WithEvents TxFilLegajo As TextBox
    Friend WithEvents TxFilDocumento As TextBox
    Friend WithEvents TxFilApYNom As TextBox
    Friend WithEvents CBCohortes As ComboBox
    Friend WithEvents CBCarreras As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DGEgresados As DataGridView
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TxHijos As TextBox
    Friend WithEvents TxHsSemanales As TextBox
    Friend WithEvents TxLugarOcupacion As TextBox
    Friend WithEvents TxOcupacion As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TxOtrosEstudios As TextBox
    Friend WithEvents TxPciaEnsMedia As TextBox
    Friend WithEvents TxEscEnsMedia As TextBox
    Friend WithEvents TxTituloEnsMedia As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TxTelefonoLinea As TextBox
    Friend WithEvents TxCelular As TextBox
    Friend WithEvents TxLocalidad As TextBox
    Friend WithEvents TxDomicilio As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxCohorte As TextBox
    Friend WithEvents PicFoto As PictureBox
    Friend WithEvents TxNacionalidad As TextBox
    Friend WithEvents TxEmail As TextBox
    Friend WithEvents TxNroDocumento As TextBox
    Friend WithEvents LBEdad As Label
    Friend WithEvents TxFechaNacimiento As TextBox
    Friend WithEvents TxApellidoyNombres As TextBox
    Friend WithEvents LBLegajo As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents BtnQuitarFiltros As Button
    Friend WithEvents TxAnioEnsMedia As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxLugarDeNacimiento As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CHEgreso As CheckBox
    Friend WithEvents TxFechaEgreso As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TxCodCarrera As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents BtnAgregarFoto As Button
    Friend WithEvents BtnGuardaFoto As Button
    Friend WithEvents CBModifCarrera As ComboBox
    Friend WithEvents ToolTip2 As ToolTip
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label30 As Label
    Friend WithEvents LBOrigen As Label
End Class
