' Stand-in for DevComponents DotNetBar, a commercial control suite that no package registry serves.
' It holds only the types and members that the browser's forms use. The designer-only settings are
' plain properties; the tab control draws its own strip of tabs and does the real tab work.

Namespace DevComponents.DotNetBar

    Public Enum eTabCloseButtonPosition
        Left
        Right
    End Enum

    Public Enum eTabLayoutType
        FitContainer
        FixedWithNavigationBox
        MultilineNoNavigationBox
        MultilineWithNavigationBox
    End Enum

    Public Enum eTabStripStyle
        Flat
        Office2003
        OneNote
        VS2005
        VS2005Document
        Office2007Document
        Office2007Dock
        Metro
    End Enum

    Public Enum eDotNetBarStyle
        OfficeXP
        Office2003
        VS2005
        Office2007
        StyleManagerControlled
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    <Flags()> Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
        All = 15
    End Enum

    Public Enum eButtonColor
        None
        BlueWithBackground
    End Enum

    Public Enum eCornerType
        Inherit
        Square
        Rounded
    End Enum

    Public Enum eStyle
        Office2007Blue
        Metro
    End Enum

    Public Class ColorEx
        Public Property Color As Color
    End Class

    Public Class ItemStyle
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property GradientAngle As Integer
    End Class

    Public Class ElementStyle
        Public Property [Class] As String
        Public Property CornerType As eCornerType
    End Class

    Public Class TabColorScheme
        Public Property TabBackground As Color = SystemColors.Control
        Public Property TabBackground2 As Color = SystemColors.Control
        Public Property TabBorder As Color = SystemColors.ControlDark
        Public Property TabItemBackground As Color = SystemColors.ControlLight
        Public Property TabItemBackground2 As Color = Color.Transparent
        Public Property TabItemBorder As Color = SystemColors.ControlDark
        Public Property TabItemSelectedBackground As Color = SystemColors.Window
        Public Property TabItemSelectedBackground2 As Color = SystemColors.Window
        Public Property TabPanelBackground As Color = SystemColors.Control
        Public Property TabPanelBorder As Color = SystemColors.ControlDark
    End Class

    Public Class TabStripTabChangingEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class TabStripActionEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A tab of the strip. Its panel is AttachedControl.</summary>
    Public Class TabItem
        Inherits Component

        Friend Owner As TabControl
        Private m_Text As String = ""
        Private m_Icon As Icon
        Private m_Image As Image

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AttachedControl As Control
        Public Property Name As String

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                m_Text = value
                Redraw()
            End Set
        End Property

        Public Property Icon As Icon
            Get
                Return m_Icon
            End Get
            Set(ByVal value As Icon)
                m_Icon = value
                Redraw()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(ByVal value As Image)
                m_Image = value
                Redraw()
            End Set
        End Property

        Private Sub Redraw()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class TabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of TabItem)

        Private ReadOnly m_Owner As TabControl

        Friend Sub New(ByVal owner As TabControl)
            m_Owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TabItem)
            item.Owner = m_Owner
            MyBase.InsertItem(index, item)
            m_Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            m_Owner.LastRemovedIndex = index
            m_Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>The panel that a tab shows below the strip.</summary>
    Public Class TabControlPanel
        Inherits Panel

        Public Property TabItem As TabItem
        Public ReadOnly Property Style As New ItemStyle
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
    End Class

    ''' <summary>
    ''' A strip of tabs above the selected tab's panel. A click on a tab selects it, a click on its
    ''' close button raises TabItemClose.
    ''' </summary>
    Public Class TabControl
        Inherits Control
        Implements ISupportInitialize

        Private Const StripHeight As Integer = 26
        Private Const CloseSize As Integer = 12
        Private m_Selected As TabItem
        Private m_ThemeAware As Boolean
        Friend LastRemovedIndex As Integer

        ''' <summary>
        ''' The changing and changed arguments here carry no tabs, only Cancel on the changing one,
        ''' whereas DotNetBar passes the old and the new tab.
        ''' </summary>
        Public Event SelectedTabChanging(ByVal sender As Object, ByVal e As TabStripTabChangingEventArgs)
        Public Event SelectedTabChanged(ByVal sender As Object, ByVal e As TabStripTabChangedEventArgs)
        Public Event TabItemClose(ByVal sender As Object, ByVal e As TabStripActionEventArgs)

        Public Sub New()
            Tabs = New TabsCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Tabs As TabsCollection
        Public ReadOnly Property ColorScheme As New TabColorScheme
        ''' <summary>
        ''' Of these, only CloseButtonOnTabsVisible, FixedTabSize and SelectedTabFont affect drawing
        ''' in this stub; CanReorderTabs, CloseButtonVisible, CloseButtonPosition, Style,
        ''' TabLayoutType and the close-button images are only stored, so tabs never reorder, wrap
        ''' or change style here as they do in DotNetBar.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property CloseButtonOnTabsVisible As Boolean
        Public Property CloseButtonPosition As eTabCloseButtonPosition
        Public Property CloseButtonVisible As Boolean
        Public Property FixedTabSize As Size
        Public Property SelectedTabFont As Font
        ''' <summary>
        ''' Setting SelectedTabIndex in this stub selects nothing and never follows SelectedTab,
        ''' unlike DotNetBar, where it selects the tab at that index.
        ''' </summary>
        Public Property SelectedTabIndex As Integer
        Public Property Style As eTabStripStyle
        Public Property TabLayoutType As eTabLayoutType
        Public Property TabCloseButtonHot As Image
        Public Property TabCloseButtonNormal As Image

        Public Property ThemeAware As Boolean
            Get
                Return m_ThemeAware
            End Get
            Set(ByVal value As Boolean)
                m_ThemeAware = value
                Invalidate()
            End Set
        End Property

        Public Property SelectedTab As TabItem
            Get
                Return m_Selected
            End Get
            Set(ByVal value As TabItem)
                If value Is m_Selected Then Return
                Dim changing As New TabStripTabChangingEventArgs
                RaiseEvent SelectedTabChanging(Me, changing)
                If changing.Cancel Then Return
                m_Selected = value
                For Each c As Control In Controls
                    c.Visible = value IsNot Nothing AndAlso c Is value.AttachedControl
                Next
                Invalidate()
                RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs)
            End Set
        End Property

        ''' <summary>Makes a tab with a new panel, adds both and returns the tab.</summary>
        Public Function CreateTab(ByVal text As String) As TabItem
            Dim item As New TabItem With {.Text = text}
            Dim panel As New TabControlPanel With {.Dock = DockStyle.Fill, .TabItem = item}
            item.AttachedControl = panel
            Tabs.Add(item)
            Controls.Add(panel)
            Return item
        End Function

        ''' <summary>After tabs were removed, selects another one and redraws the strip.</summary>
        Public Sub RecalcLayout()
            If m_Selected IsNot Nothing AndAlso Not Tabs.Contains(m_Selected) Then
                SelectedTab = If(Tabs.Count = 0, Nothing, Tabs(Math.Min(LastRemovedIndex, Tabs.Count - 1)))
            End If
            PerformLayout()
            Invalidate()
        End Sub

        ''' <summary>The panels fill the area below the strip.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, StripHeight, ClientSize.Width, Math.Max(0, ClientSize.Height - StripHeight))
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            ' A panel shows only while its tab is the selected one.
            e.Control.Visible = m_Selected IsNot Nothing AndAlso e.Control Is m_Selected.AttachedControl
            MyBase.OnControlAdded(e)
        End Sub

        Private Function TabBounds(ByVal index As Integer) As Rectangle
            Dim width As Integer = If(FixedTabSize.Width > 0, FixedTabSize.Width, 150)
            If Tabs.Count * width > ClientSize.Width Then width = Math.Max(40, ClientSize.Width \ Math.Max(1, Tabs.Count))
            Return New Rectangle(index * width, 2, width, StripHeight - 2)
        End Function

        Private Function CloseBounds(ByVal tab As Rectangle) As Rectangle
            Return New Rectangle(tab.Right - CloseSize - 6, tab.Top + (tab.Height - CloseSize) \ 2, CloseSize, CloseSize)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim strip As Color = If(m_ThemeAware, SystemColors.ActiveCaption, ColorScheme.TabBackground)
            Dim tabColor As Color = If(m_ThemeAware, SystemColors.InactiveCaption, ColorScheme.TabItemBackground)
            Dim selectedColor As Color = If(m_ThemeAware, SystemColors.Window, ColorScheme.TabItemSelectedBackground)
            Using b As New SolidBrush(strip)
                g.FillRectangle(b, 0, 0, Width, StripHeight)
            End Using
            For i As Integer = 0 To Tabs.Count - 1
                Dim tab As TabItem = Tabs(i)
                Dim r As Rectangle = TabBounds(i)
                Using b As New SolidBrush(If(tab Is m_Selected, selectedColor, tabColor))
                    g.FillRectangle(b, r)
                End Using
                g.DrawRectangle(SystemPens.ControlDark, r)
                Dim textLeft As Integer = r.Left + 4
                If tab.Image IsNot Nothing Then
                    g.DrawImage(tab.Image, New Rectangle(textLeft, r.Top + (r.Height - 16) \ 2, 16, 16))
                    textLeft += 20
                ElseIf tab.Icon IsNot Nothing Then
                    g.DrawIcon(tab.Icon, New Rectangle(textLeft, r.Top + (r.Height - 16) \ 2, 16, 16))
                    textLeft += 20
                End If
                Dim textRight As Integer = If(CloseButtonOnTabsVisible, CloseBounds(r).Left - 2, r.Right - 2)
                Dim font As Font = If(tab Is m_Selected AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, Me.Font)
                TextRenderer.DrawText(g, tab.Text, font, New Rectangle(textLeft, r.Top, Math.Max(0, textRight - textLeft), r.Height), Color.Black, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
                If CloseButtonOnTabsVisible Then
                    Dim c As Rectangle = CloseBounds(r)
                    Using p As New Pen(Color.DimGray, 2)
                        g.DrawLine(p, c.Left + 2, c.Top + 2, c.Right - 2, c.Bottom - 2)
                        g.DrawLine(p, c.Right - 2, c.Top + 2, c.Left + 2, c.Bottom - 2)
                    End Using
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            For i As Integer = 0 To Tabs.Count - 1
                Dim r As Rectangle = TabBounds(i)
                If r.Contains(e.Location) Then
                    SelectedTab = Tabs(i)
                    If CloseButtonOnTabsVisible AndAlso CloseBounds(r).Contains(e.Location) Then
                        RaiseEvent TabItemClose(Me, New TabStripActionEventArgs)
                    End If
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' ColorTable and Style are only stored, so this draws as a plain WinForms Button, unlike
    ''' DotNetBar's ButtonX, which paints itself in the chosen style.
    ''' </summary>
    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
    End Class

    Public Class ButtonItem
        Inherits Component

        Public Property GlobalItem As Boolean
        Public Property Name As String
    End Class

    ''' <summary>
    ''' ManagerStyle and MetroColorParameters are only stored and restyle nothing here, whereas
    ''' DotNetBar's StyleManager applies them to the application's controls.
    ''' </summary>
    Public Class StyleManager
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ManagerStyle As eStyle
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class RichTextBoxEx
        Inherits RichTextBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables

    Public Class MetroColorGeneratorParameters
        Public Sub New(ByVal canvasColor As Color, ByVal baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub

        Public ReadOnly Property CanvasColor As Color
        Public ReadOnly Property BaseColor As Color
    End Class

End Namespace
