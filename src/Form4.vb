' Declares the designer-managed half of a Windows Forms window: fields for a DotNetBar tab
' control, a status strip with a progress bar and label, two context menus, a text box, a button
' and many menu items, plus three native Win32 and WinINet entry points. The constructor runs
' InitializeComponent, which must happen before any of these fields are used, because each control
' field stays Nothing until it is assigned. Dispose then releases the component container before
' handing off to the base Form.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form always releases its window handle, even if
        ' disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone. The components field can also be Nothing if the form never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passes the same disposing flag on, so the base class makes the same
            ' managed-versus-finalizer distinction.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves every
    ''' Handles-clause handler onto the new instance. Friend lets other code in the same assembly
    ''' reach them.
    ''' </summary>
    Friend WithEvents FeedbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NewTabToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This TabControl is the DotNetBar type rather than System.Windows.Forms.TabControl, so its
    ''' tabs follow that library's API.
    ''' </summary>
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents ClearAllBrowsingHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearCookiesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PageInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForwardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenLinkInNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageInfoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPageSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveAllImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSessionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormalModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookmarkThisPageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePageAsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Public Boolean that starts False and can be read or set from outside the form.
    ''' </summary>
    Public full As Boolean = False

    ''' <summary>
    ''' SetLastError:=True keeps the native error code, so Marshal.GetLastWin32Error can explain a
    ''' False result right after the call.
    ''' </summary>
    <DllImport("wininet.dll", SetLastError:=True)> _
    Private Shared Function InternetSetOption(ByVal hInternet As IntPtr, ByVal dwOption As Integer, ByVal IpBuffer As IntPtr, ByVal IpBufferLength As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Declare gives a Private P/Invoke into user32. The IntPtr arguments carry window handles, and
    ''' uFlags takes the SWP_ flag bits.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndIntertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    ''' <summary>
    ''' Returns the system metric selected by the index passed in Which.
    ''' </summary>
    Private Declare Function GetSystemMetrics Lib "user32.dll" (ByVal Which As Integer) As Integer

    ''' <summary>
    ''' Public parameterless constructor that lets the designer and callers create the form with all
    ''' its controls built by InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
