<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FInscFinales
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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
    Friend WithEvents PHorC As System.Windows.Forms.Panel
    Friend WithEvents DGHorC As System.Windows.Forms.DataGridView
    Friend WithEvents cIdHorC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProfeC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupoC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDiaC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHoraC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHsC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PHorA As System.Windows.Forms.Panel
    Friend WithEvents DGHorA As System.Windows.Forms.DataGridView
    Friend WithEvents cIdHorA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProfeA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDiaA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHoraA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHsA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PLista3 As System.Windows.Forms.Panel
    Friend WithEvents DGDiviC As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolDivisiones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolADivA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolADivB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolADivC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PLista2 As System.Windows.Forms.Panel
    Friend WithEvents DGDiviB As System.Windows.Forms.DataGridView
    Friend WithEvents PEncabezado As System.Windows.Forms.Panel
    Friend WithEvents TxGrupos As System.Windows.Forms.TextBox
    Friend WithEvents TxAnioAca As System.Windows.Forms.TextBox
    Friend WithEvents TxDivisiones As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBMaterias As System.Windows.Forms.ComboBox
    Friend WithEvents LBAnioLectivo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents PHorB As System.Windows.Forms.Panel
    Friend WithEvents DGHorB As System.Windows.Forms.DataGridView
    Friend WithEvents cIdHorB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProfeB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupoB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDiaB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHoraB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHsB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PLista1 As System.Windows.Forms.Panel
    Friend WithEvents DGDiviA As System.Windows.Forms.DataGridView
    Friend WithEvents PFunciones As System.Windows.Forms.Panel
    Friend WithEvents LBDivC As System.Windows.Forms.Label
    Friend WithEvents LBDivB As System.Windows.Forms.Label
    Friend WithEvents LBDivA As System.Windows.Forms.Label
    Friend WithEvents BtnAyudaInscribeSistema As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirActaVolante As System.Windows.Forms.Button
    Friend WithEvents BtnPrintListasInscripcionManual As System.Windows.Forms.Button
    Friend WithEvents LBMesa As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents BtnGenerarActualizar As System.Windows.Forms.Button
    Friend WithEvents BtnVerLista As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents PHorCx As System.Windows.Forms.Panel
    Friend WithEvents DGHorCx As System.Windows.Forms.DataGridView
    Friend WithEvents CIdHorCx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CProfeCx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupoCx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDiaCx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHoraCx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHsCx As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
