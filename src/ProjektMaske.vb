' Declares the fields of a Windows Forms window whose controls are mostly result grids, ZedGraph
' chart controls and the tab controls and pages that hold them, plus labels, text boxes, check
' boxes and one combo box. Nothing is created, laid out or filled in the code shown, so every
' control field stays Nothing until an instance is assigned to it. Fields marked WithEvents let
' event handlers in the class bind to them through Handles clauses. The class also declares a
' private completion event and two Win32 console functions.
Imports System.Xml.Serialization
Imports System.Math
Imports System.ComponentModel
Imports ZedGraph
Imports System.Management

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds components registered with the form so that they can be disposed together with it; it
    ''' is Nothing until a container is assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Public rather than Friend, so the save dialog can be reached from outside the assembly. The
    ''' fully qualified type name keeps the declaration unambiguous even though the field has the
    ''' same name as the type.
    ''' </summary>
    Public SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Public OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Friend WithEvents fields are visible only within the assembly. Assigning a new instance
    ''' moves any handlers bound with Handles clauses from the old control to the new one, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents DataGridViewErgebnisATA4 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewErgebnisATA3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewErgebnisATA2 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBoxZLA1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZAZ1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageLATOUTPUT1_7 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' ZedGraph chart controls use the same name suffixes as the grids, such as LV7 here and in
    ''' DataGridViewErgebnisLV7. Those suffixes are the only link between the two kinds of control
    ''' in these declarations.
    ''' </summary>
    Friend WithEvents TemplateLV7 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisLV7 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageLATOUTPUT2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLATOUTPUT3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLATOUTPUT4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLATOUTPUT5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Declaring a TabControl field does not place any page in it. A page belongs to a tab control
    ''' only after it is added to that control's TabPages collection.
    ''' </summary>
    Friend WithEvents TabControlPYKurven As System.Windows.Forms.TabControl
    Friend WithEvents TabPageLATOUTPUT2_1 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateLVK1 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisLVK1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControlLatGrenzzustand As System.Windows.Forms.TabControl
    Friend WithEvents TabPageLATOUTPUT3_1 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateLVG1 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisLVG1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControlErfEinbindelaenge As System.Windows.Forms.TabControl
    Friend WithEvents TabPageLATOUTPUT4_1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewErgebnisLVE1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageLATOUTPUT4_2 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateLVE2 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisLVE2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControlLateralGrenzlast As System.Windows.Forms.TabControl
    Friend WithEvents TabPageLATOUTPUT5_1 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateLVLG1 As ZedGraph.ZedGraphControl
    Friend WithEvents TabPageLATOUTPUT5_2 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateLVLG2 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisLVLG2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageAXIOUTPUT3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAXIOUTPUT5 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlAxiGrenzzustand As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAXIOUTPUT3_1 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateATG1 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisATG1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControlTZQZKurven As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAXIOUTPUT5_1 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateAVK1 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisAVK1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageAXIOUTPUT5_2 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateAVK2 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisAVK2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewErgebnisLVLG1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControlWirkVert As System.Windows.Forms.TabControl
    Friend WithEvents TabPageOUTPUT1_1 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateLVE1 As ZedGraph.ZedGraphControl
    Friend WithEvents TemplateALV1 As ZedGraph.ZedGraphControl
    Friend WithEvents DataGridViewErgebnisALV1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageLATOUTPUT1_10 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewErgebnisLV10 As System.Windows.Forms.DataGridView
    Friend WithEvents LabelEn As System.Windows.Forms.Label
    Friend WithEvents LabelDe As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox's Text property is always a string, so numbers entered in these boxes have to be
    ''' parsed before they are used in calculations.
    ''' </summary>
    Friend WithEvents TextBoxLSF46 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLSF44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLSF42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLSF45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLSF43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLSF41 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLSF42 As System.Windows.Forms.Label
    Friend WithEvents LabelLSF43 As System.Windows.Forms.Label
    Friend WithEvents LabelLSF45 As System.Windows.Forms.Label
    Friend WithEvents LabelLSF47 As System.Windows.Forms.Label
    Friend WithEvents LabelLSF46 As System.Windows.Forms.Label
    Friend WithEvents LabelLSF44 As System.Windows.Forms.Label
    Friend WithEvents TabPageLATOUTPUT7 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlSteifigkeitsmatrixFeld As System.Windows.Forms.TabControl
    Friend WithEvents TabPageLATOUTPUT7_1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLATOUTPUT7_2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLATOUTPUT7_3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLATOUTPUT7_4 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewErgebnisLVSMF1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewErgebnisLVSMF2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewErgebnisLVSMF3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewErgebnisLVSMF4 As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAT01 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLG6 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxABT3 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelABT7 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxABT1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, so code that reads this combo box must handle
    ''' that case before it indexes into the items.
    ''' </summary>
    Friend WithEvents ComboBoxLB13 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelLB4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Private, so only code inside this class can raise the event or attach handlers to it.
    ''' Raising it while no handler is attached does nothing.
    ''' </summary>
    Private Event ThreadComplete As ThreadCompleteEventHandler

    ''' <summary>
    ''' Detaches the process from its console and returns zero on failure, for example when no
    ''' console is attached.
    ''' </summary>
    Public Declare Function FreeConsole Lib "kernel32" () As Integer
    ''' <summary>
    ''' Creates a new console for the calling process and returns nonzero on success. A process can
    ''' have only one console, so the call fails and returns zero if one is already attached.
    ''' FreeConsole must run before a second allocation can succeed.
    ''' </summary>
    Public Declare Function AllocConsole Lib "kernel32" () As Integer


End Class
