' Declares the main window as a partial Form with its constructor, cleanup and control fields,
' plus a few private members for tab pages, item lists and a counter. The constructor hands all
' control setup to InitializeComponent, and Dispose later releases whatever that setup put in the
' components container. Menu, toolbar and status-strip fields are declared WithEvents so handlers
' elsewhere in the class can bind to them with Handles clauses. The private fields at the end are
' created when the object is built, before the constructor body runs.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports gwMultiColHeaderDgv
Imports gwSplitButton
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports GatherWealthSysPublicNet
Imports gwMultiColHeaderDgvFn
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class sFrame
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    'Windows Form Designer 所需
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Only InitializeComponent runs here, so any extra setup of the fields below must happen
    ''' inside it or in a later event such as Load.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The disposing flag is False when the runtime finalizer calls this, and then the managed
    ''' components must not be touched, so they are released only when it is True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still releases its own handle and child
        ' controls even if disposing the container throws.
        Try
            ' The components container can be Nothing when no component was ever added to it, so
            ' it is checked before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Each WithEvents field rewires its Handles-bound event handlers automatically whenever the
    ''' field is assigned a new object.
    ''' </summary>
    Friend WithEvents ToolUserPassLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents MdiPageBox As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuAccBank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenuAccBankAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenuAccBankManage As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolAccAccManage As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeadMenuAccAccManage As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolAccAccRowManage As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeadMenuSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This PowerPacks PrintForm is the only non-WinForms type among these fields, so the project
    ''' needs the Visual Basic PowerPacks assembly to build.
    ''' </summary>
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuSafeDataSafe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuSafeLoginPwd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenuSafeMyData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuManageConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuHelpOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuOnlineUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuHomePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenuHideSFrame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenuHideLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenuNewAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusEdition As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripStatusAutoSafe As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusEditionStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusEditionBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuSafeAutoSafe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuSoftWelcome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpMenuHelpLocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuSafeBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadMenuAccBoxClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusWaring As System.Windows.Forms.ToolStripStatusLabel
#End Region

#Region "定义变量"

    ''' <summary>
    ''' This field is not WithEvents, so handlers cannot use Handles and must be attached with
    ''' AddHandler. Creating the tab control here is not enough to make it visible, because it still
    ''' has to be added to a Controls collection.
    ''' </summary>
    Private MdiPage As New System.Windows.Forms.TabControl
    ''' <summary>
    ''' The two ArrayLists hold untyped Object items, so code that reads them must cast each element
    ''' back to its real type.
    ''' </summary>
    Dim m_items_ToolsMenuAccBox As New ArrayList()
    Dim m_items_MenuLanguage As New ArrayList()
    ''' <summary>
    ''' A new instance is created with every form object, before the constructor body runs, so it is
    ''' never Nothing while the form is in use.
    ''' </summary>
    Dim SoftNews As New newsCls  '声明一个消息阅读类用于阅读！！
    '========================================================================
    Private m_ChildFormNumber As Integer '定义一个私有窗体的序列号
#End Region

End Class
