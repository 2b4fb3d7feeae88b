' MDIParent1 is a Windows Forms form, and this designer-managed part of it holds its menus, status
' bar and tooltip, the constructor that builds them, and the disposal logic. The constructor calls
' InitializeComponent, which is expected to create the controls and assign them to these fields;
' until then each field is Nothing. Because the fields are declared WithEvents, handlers in any
' part of this partial class can bind to their events with Handles clauses. Dispose releases the
' designer's component container before handing off to the base form, so owned components are
' released before the window itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves every Handles-bound handler from the old
    ''' object to the new one, and assigning Nothing detaches them, so replacing a menu item at run
    ''' time keeps its click wiring without extra AddHandler calls.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolTip is a component rather than a control, so it is usually the kind of object placed
    ''' in the components container and released by Dispose below.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewOrEditAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Generically numbered items such as this one keep their designer names, so nothing in the
    ''' name tells which menu they belong to; check the designer before renaming or removing one.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriesAndBudgetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpendingCategoryRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewCategoryRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EssentialsAndNonEssentialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFXFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QIFFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpendingAnalyzerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BudgetVsActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeOrSplitTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionCalendarByMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxProvisionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTaxRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyPotentialSavingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayeeRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunPayeeRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemporaryRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem

    Public ti As Integer
    ''' <summary>
    ''' Private, so only code inside MDIParent1 can change it; it starts at zero like any Integer
    ''' field.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default. Any code added
    ''' here must come after InitializeComponent, because before that call every control field is
    ''' still Nothing and touching one throws a NullReferenceException.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees that the base form is disposed even if releasing the
        ' container throws, so the window handle is not leaked by a failing component.
        Try
            ' disposing is False when the call comes from the finalizer, and managed objects must
            ' not be touched then, so the container is released only on an explicit Dispose. The
            ' Nothing check covers a form whose designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component added to it, in one call.
                components.Dispose()
            End If
        Finally
            ' The base Form call destroys the window handle and disposes the child controls, which
            ' is why the individual control fields need no separate disposal here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
