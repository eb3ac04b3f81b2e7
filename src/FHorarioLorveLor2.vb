' Declares the controls and shared state fields of a Windows Forms window as one part of a partial
' class, and the Inherits clause here applies to every part of that class. Control fields are
' Friend WithEvents, so any handler declared with a Handles clause on one of them is attached and
' detached by Visual Basic whenever that field is assigned. The plain fields at the end hold
' arrays of panels, buttons and grids, lookup arrays and counters. None of them is initialized
' here: arrays and references stay Nothing, integers 0 and booleans False until other code assigns
' them. Because every field is Friend, any code in the same assembly can read or replace it.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are three menu items declared WithEvents, so each can carry its own Handles-clause
    ''' handler. Assigning a new item to one of these fields moves that handler from the old item to
    ''' the new one.
    ''' </summary>
    Friend WithEvents Tool2Hs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool3Hs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool4Hs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip appears only once it is set as a control's ContextMenuStrip or opened
    ''' with Show, and declaring the field does neither.
    ''' </summary>
    Friend WithEvents MenuMates As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' ListBox items are Object values, and SelectedIndex is -1 when nothing is selected, so code
    ''' that reads the selection must handle that case.
    ''' </summary>
    Friend WithEvents LBPromos As System.Windows.Forms.ListBox
    Friend WithEvents MenuCBTit As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' A ToolStripComboBox wraps a ComboBox, so its Items and SelectedIndex behave as a ComboBox's
    ''' do, with -1 meaning no selection.
    ''' </summary>
    Friend WithEvents ToolCBTit As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolItemElegido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCBPaC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolCBPaC As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolPaCElegido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolCBPaCPareja As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolParejaElegido As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The text-box column fields are numbered so that DGn, for n of 1 or more, matches columns
    ''' 2n-1 and 2n. For example, DG28 matches columns 55 and 56 and DG2 matches 3 and 4. Grids are
    ''' declared out of numeric order, so search by name rather than by position.
    ''' </summary>
    Friend WithEvents DG28 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG24 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG19 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG14 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG9 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG27 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG23 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG18 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG13 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG8 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG26 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG17 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG12 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG7 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG25 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG21 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG16 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG11 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG6 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG20 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG15 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG10 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' DG0 does not follow the numbering rule, because its columns are c00 and c01 rather than
    ''' DataGridViewTextBoxColumn fields.
    ''' </summary>
    Friend WithEvents DG0 As System.Windows.Forms.DataGridView
    Friend WithEvents c00 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG4 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG22 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The columns for DG1 are DataGridViewTextBoxColumn1 and DataGridViewTextBoxColumn2, and they
    ''' are declared further down, after the pair for DG3, not beside DG1.
    ''' </summary>
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents DG5 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DG3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnAgregarProfesor As System.Windows.Forms.Button
    ''' <summary>
    ''' These are column fields of a further grid. cMateria, cProfesor, cDias and cHora are
    ''' combo-box columns, so a cell value that matches no entry in the column's items or data
    ''' source makes the grid raise DataError. The other columns accept free text.
    ''' </summary>
    Friend WithEvents cIdHor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMateria As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents cGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProfesor As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents cPar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDias As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents cHora As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents cHs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSede As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This defaults to 0. If it is used as an index, that default cannot be told apart from a real
    ''' first position.
    ''' </summary>
    Friend CeldaActi As Integer
    ''' <summary>
    ''' These control arrays start as Nothing, so indexing one or reading its Length before
    ''' assignment throws NullReferenceException. Unlike the WithEvents fields above, their elements
    ''' get handlers only through AddHandler.
    ''' </summary>
    Friend misPanels As System.Windows.Forms.Panel()
    Friend misBtHs As System.Windows.Forms.Button()
    Friend misBtMate As System.Windows.Forms.Button()
    Friend misBtProfeTit As System.Windows.Forms.Button()
    Friend misBtProfeAcargo As System.Windows.Forms.Button()
    ''' <summary>
    ''' This starts as Nothing, so calling a member such as Length on it before it is assigned
    ''' throws.
    ''' </summary>
    Friend TitOACargo As String
    ''' <summary>
    ''' Storing a grid here keeps a reference, not a copy. Changes made through this array or
    ''' through a DGn field holding the same grid therefore reach the same control.
    ''' </summary>
    Friend misDGs As System.Windows.Forms.DataGridView()
    ''' <summary>
    ''' These two Integer arrays have independent lengths, and nothing here keeps them the same
    ''' size. Code that walks both by one index must check both bounds.
    ''' </summary>
    Friend RowOri As Integer()
    Friend RowMovi As Integer()
    ''' <summary>
    ''' These single references are Nothing until assigned and are not WithEvents. Assigning one
    ''' therefore attaches no handlers, and reading a member through it first throws
    ''' NullReferenceException.
    ''' </summary>
    Friend BtnClick As System.Windows.Forms.Button
    Friend xPanel As System.Windows.Forms.Panel
    Friend PanelClick As System.Windows.Forms.Panel
    Friend PanelMovido As System.Windows.Forms.Panel
    ''' <summary>
    ''' This defaults to 0. Using it as a divisor with the integer \ operator or Mod throws
    ''' DivideByZeroException, while / gives Infinity or NaN instead of failing.
    ''' </summary>
    Friend HsUnidad As Integer
    ''' <summary>
    ''' Day and hour data are each declared as a String array next to an Integer array. Their
    ''' lengths are set independently wherever they are created, so code that pairs element i across
    ''' them must confirm that both arrays reach i.
    ''' </summary>
    Friend DiaTxs As String()
    Friend DiaOrds As Integer()
    Friend HoraTxs As String()
    Friend HoraOrds As Integer()
    ''' <summary>
    ''' This Integer array stays Nothing until created. When created with New or ReDim without
    ''' Preserve, every element starts at 0.
    ''' </summary>
    Friend HorasQ As Integer()
    ''' <summary>
    ''' In Boolean arrays created with New, or resized with ReDim Preserve, the new elements are
    ''' False. A flag therefore reads False until it is set explicitly.
    ''' </summary>
    Friend MateGrupal As Boolean()
    Friend MatePareja As Boolean()
    ''' <summary>
    ''' This Color structure defaults to Color.Empty, which has zero alpha. Painting or filling with
    ''' it before it is assigned draws nothing visible, and IsEmpty stays True until a color is set.
    ''' </summary>
    Friend ColorCarrera As System.Drawing.Color
End Class
