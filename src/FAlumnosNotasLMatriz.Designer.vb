<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxFilDNI As System.Windows.Forms.TextBox
    Friend WithEvents LBCarrera As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DG2 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DG4 As System.Windows.Forms.DataGridView
    Friend WithEvents CHCursadaAcre As System.Windows.Forms.CheckBox
    Friend WithEvents TxNotaC2 As System.Windows.Forms.TextBox
    Friend WithEvents TxNotaC1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DG3 As System.Windows.Forms.DataGridView
    Friend WithEvents TxSitAcademica As System.Windows.Forms.TextBox
    Friend WithEvents TxNotaDefinitiva As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxOtrosNota As System.Windows.Forms.TextBox
    Friend WithEvents CBOtrosTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxFinalNota As System.Windows.Forms.TextBox
    Friend WithEvents TxFinalFecha As System.Windows.Forms.TextBox
    Friend WithEvents TxFinalFolio As System.Windows.Forms.TextBox
    Friend WithEvents TxFinalLibro As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CBAlumnos As System.Windows.Forms.ComboBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxAnioCursada As System.Windows.Forms.TextBox
    Friend WithEvents LBC2 As System.Windows.Forms.Label
    Friend WithEvents LBC1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LBDNI As System.Windows.Forms.Label
    Friend WithEvents LBOrigen As System.Windows.Forms.Label
    Friend WithEvents CBMRequeridas As System.Windows.Forms.ComboBox
    Friend WithEvents CBImpactaEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GBoxCursada As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxSituacionAca As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxOtrosTipos As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxCorrelatividades As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxFinal As System.Windows.Forms.GroupBox
    Friend WithEvents TxMateriaActiva As System.Windows.Forms.TextBox
    Friend WithEvents TxAlumnoActivo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxMatrizLibroFolio As System.Windows.Forms.TextBox
    Friend WithEvents BtnConstancias As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
