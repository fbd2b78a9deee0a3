' Declares the main window as a Windows Forms form and holds the references and state that the
' rest of the partial class works on. The constructor calls InitializeComponent, so the controls
' exist before any other code runs. Dispose releases the component container and then lets the
' base form tear down its window. The control fields are WithEvents, so Handles clauses elsewhere
' bind to whatever instance each field holds. The plain fields start at their type defaults, and
' arrays declared without bounds stay Nothing until resized. Option Strict Off allows implicit
' narrowing and late binding, while Option Explicit On still requires every variable to be
' declared.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first because every WithEvents control field is Nothing until
    ''' it does. Any code added here belongs after that call, or it will hit null references.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class dispose even if releasing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, where managed objects may
            ' already be finalized, so components are touched only on an explicit dispose. The
            ' field is also Nothing when no designer component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and the child controls, so it must come
            ' last and on every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable across the assembly. With WithEvents, assigning a new
    ''' instance to a field moves its Handles-based handlers to that instance and detaches them from
    ''' the old one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog on these dialogs returns a DialogResult. FileName is meaningful only after the
    ''' result is OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BondsOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAtomsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumbersAndBondsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolsAndBondsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowAtomNumbersInAdditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are Windows Forms timers, so their Tick handlers run on the UI thread and can touch
    ''' controls directly without Invoke. Ticks do not overlap, because each one waits for the
    ''' message loop.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton24 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripLabel As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' The inner combo box is available through the ComboBox property. SelectedIndex is -1 until an
    ''' entry is chosen, so any code reading the selection must handle that case.
    ''' </summary>
    Friend WithEvents ZoomToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The four text-box columns below are typed fields, so cells can be addressed through the
    ''' column objects instead of by index or name.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColorizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton27 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite its name, this field is typed as a ToolStripSeparator, so menu-item members such as
    ''' Checked or DropDownItems are not available on it.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowButtonsForRotationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TimerDelay As System.Windows.Forms.Timer
    Friend WithEvents TimerMove As System.Windows.Forms.Timer
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents AlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowRotationButtonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeriodicTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtraGlossOnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtraGloss2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoExtraGlossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Radio buttons that share a parent container uncheck each other automatically, so only one of
    ''' the two can be checked at a time.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Class-level Dim fields are private to Form1. Numeric fields start at 0 and Booleans at
    ''' False, so every flag below reads as off until a method sets it.
    ''' </summary>
    Dim Numero As Integer
    Dim NCount As Integer
    Dim NExternal As Integer
    Dim SRot As Integer
    ''' <summary>
    ''' An array declared without bounds is Nothing until a ReDim sizes it. Indexing it earlier
    ''' throws a NullReferenceException, and ReDim without Preserve clears any values already
    ''' stored.
    ''' </summary>
    Dim ZO() As Short
    ''' <summary>
    ''' The rank of a two-dimensional array is fixed at two, so ReDim can change its bounds but not
    ''' its number of dimensions. ReDim Preserve may change only the last bound.
    ''' </summary>
    Dim BM(,) As Boolean
    Dim IndTim As Short
    Dim Rando As Boolean
    Dim Randotemp As Boolean
    Dim SelAngle() As Short
    Dim DhA() As Double
    Dim NSubst() As Short
    Dim QSubst(,) As Short
    Dim ntda As Short
    Dim DS(,) As Short
    Dim FileRead As Boolean
    Dim DispN As Boolean
    Dim StN As Short
    Dim difmaxZ As Double
    Dim difmaxX As Double
    Dim ymax As Double
    Dim xmax As Double
    Dim zmax As Double
    Dim difmaxY As Double
    Dim maxL As Double
    Dim ymin As Double
    Dim xmin As Double
    Dim zmin As Double
    Dim Typ1() As Integer
    Dim Typ2() As Integer
    Dim axb() As Short
    Dim nxb() As Short
    Dim FiTyp As String
    Dim Lig1() As Short
    Dim Lig2() As Short
    Dim ncp(,) As Short
    Dim nvcp() As Short
    Dim NLC As Short
    Dim NSC As Short
    Dim LWidth As Short
    Dim LWidthtemp As Short
    Dim DrawAtoms As Boolean
    Dim Symb As Boolean
    Dim Stereo As Boolean
    Dim Delay As Short
    Dim TempStereo As Boolean
    Dim CloseUp As Single
    Dim Girando As Boolean
    Dim MultXYZ As Single
    Dim LigNumb As Boolean
    Dim LigSymb As Boolean
    Dim CrossHair As Boolean
    ''' <summary>
    ''' In VB the declared number is the upper bound, so this array has four elements, indexes 0
    ''' through 3. Unlike the unbounded arrays, it is allocated when the form is constructed.
    ''' </summary>
    Dim DispAdd(3) As Single
    Dim DispMult As Single
    Dim xd() As Single
    Dim yd() As Single
    Dim zd() As Single
    Dim xds() As Single
    Dim yds() As Single
    Dim zds() As Single
    Dim xd2() As Single
    Dim yd2() As Single
    Dim zd2() As Single
    Dim ErrRead As Boolean
    Dim d2 As Single
    Dim d1 As Single
    Dim d3 As Single
    Dim x2 As Single
    Dim x1 As Single
    Dim x3 As Single
    Dim y2 As Single
    Dim y1 As Single
    Dim y3 As Single
    Dim z2 As Single
    Dim z1 As Single
    Dim z3 As Single
    Dim b2 As Single
    Dim b1 As Single
    Dim b3 As Single
    ''' <summary>
    ''' The bounds 3,3 give a 4 by 4 array of Singles, 16 elements with indexes 0 to 3 in each
    ''' dimension. All of them start at 0.
    ''' </summary>
    Dim a(3, 3) As Single
    Dim yR1 As Single
    Dim xR1 As Single
    Dim zR1 As Single
    Dim yR2 As Single
    Dim xR2 As Single
    Dim zR2 As Single
    Dim ContaImagem As Short
    Dim Sombrear As Boolean
    Dim Sombrear2 As Boolean
    Dim SolidColor As Boolean
    Dim PrimeiraLeitura As Boolean
    Dim CopiandoHR As Boolean
    ''' <summary>
    ''' This Public array has 21 slots, indexes 0 to 20, and each slot is Nothing until a PictureBox
    ''' is assigned to it. Arrays cannot be WithEvents, so handlers for these controls need
    ''' AddHandler.
    ''' </summary>
    Public PictureBox2(20) As PictureBox
    Dim AntigaPicture As Boolean
    Dim ShowAt As Boolean
    Dim Abrindo As Boolean
    Dim WheelZoomFac As Integer
    Dim FromDmx As Boolean
    Dim Xinic As Integer
    Dim Yinic As Integer
    Dim ShowXYZ As Boolean
    Dim FromPDB As Boolean
    Dim DirMov As String
    ''' <summary>
    ''' GraphicsPath and CustomLineCap wrap GDI+ resources and implement IDisposable. A
    ''' CustomLineCap is constructed from a GraphicsPath, and all three of these fields are Nothing
    ''' until assigned.
    ''' </summary>
    Dim hPath As Drawing2D.GraphicsPath
    Dim HookCap As Drawing2D.CustomLineCap
    Dim TriCap As Drawing2D.CustomLineCap
    Dim CapCustom As Boolean
End Class
