' Windows form whose fields hold its menu items, text boxes, button and separators, plus a few
' state values and two user32 window functions. The constructor builds the controls by calling
' InitializeComponent, and the fields are only usable after that call.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.WebBrowser
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents OnScreenKeyBoardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CopyLinkLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents SaveImageAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeThemeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProxyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents InspectElementToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator

    Dim variable As Boolean
    Dim helpObj As Object
    Dim i As Integer = 0
    Dim m_xvids As Integer = 0
    ''' <summary>
    ''' Compile-time constant, so any change only takes effect after rebuilding.
    ''' </summary>
    Const Tab_Margin As Integer = 3
    ''' <summary>
    ''' Moves, resizes or reorders the window given by hWnd, with X and Y for position, cx and cy
    ''' for size, and uFlags choosing which of these apply. It returns False when the call fails.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndIntertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    ''' <summary>
    ''' Returns the system metric chosen by Which, or 0 when the call fails.
    ''' </summary>
    Private Declare Function GetSystemMetrics Lib "user32.dll" (ByVal Which As Integer) As Integer
    ''' <summary>
    ''' Public so other code can read or set it; it starts as False for each new form.
    ''' </summary>
    Public full As Boolean = False

    ''' <summary>
    ''' Field initializers such as i = 0 and full = False run before InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
