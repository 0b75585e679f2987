Imports System.Reflection
Imports Epsilon

Public Class StartAndTabsTests

    ''' <summary>Starts the main window as My.Application does.</summary>
    Friend Shared Function StartMainForm() As Form7
        ' OnCreateMainForm and MainForm are not public on WindowsFormsApplicationBase, so both are
        ' reached by reflection. The call builds the startup form without starting the
        ' application's message loop, which leaves the test in charge of the window thread, and
        ' the next line reads back the form it set as MainForm.
        Dim app As Object = Global.Epsilon.My.MyProject.Application
        GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim main As Form = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        ' Show followed by DoEvents lets the form's load and first layout messages run before the
        ' caller looks at its tabs.
        main.Show()
        Application.DoEvents()
        ' Returning a Form as Form7 is an implicit narrowing cast, so this throws
        ' InvalidCastException if the startup form is any other type.
        Return main
    End Function

    <Fact>
    Public Sub StartOpensForm7WithOneTab()
        ' UI.Run executes the body on the one STA window thread and rethrows any failed assertion
        ' on the test's thread.
        UI.Run(Sub()
                   Dim main As Form7 = StartMainForm()
                   Try
                       Assert.Equal(1, main.TabControl1.Tabs.Count)
                       Assert.Same(main.TabControl1.Tabs(0), main.TabControl1.SelectedTab)
                       ' This is the same lookup UI.Page uses: the browser is the first control on
                       ' the selected tab's panel.
                       Assert.IsType(Of WebBrowser)(main.TabControl1.SelectedTab.AttachedControl.Controls(0))
                       Assert.True(main.TabControl1.SelectedTab.AttachedControl.Visible)
                   Finally
                       ' Disposing in Finally keeps a failed test from leaving a live window on
                       ' the shared window thread for later tests.
                       main.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub NewCloseAndSwitchTabs()
        UI.Run(Sub()
                   Dim f As New Form7
                   f.Show()
                   Try
                       Dim first = f.TabControl1.SelectedTab
                       ' ToolStripButton5 adds a tab and selects it, and the asserts below expect
                       ' the new tab's panel to be the only one visible.
                       f.ToolStripButton5.PerformClick()
                       Assert.Equal(2, f.TabControl1.Tabs.Count)
                       Dim second = f.TabControl1.SelectedTab
                       Assert.NotSame(first, second)
                       Assert.Equal("about:blank", f.ToolStripTextBox1.Text)
                       Assert.True(second.AttachedControl.Visible)
                       Assert.False(first.AttachedControl.Visible)

                       ' The new tab has no page yet: Bookmark This Page says nothing and stores nothing.
                       Dim marks As Integer = Global.Epsilon.My.MySettings.Default.Bookmarks.Count
                       Dim told As Boolean = False
                       ' OnModal polls every 100 ms for a new modal form. If the click showed a
                       ' message box, PerformClick would block in its modal loop, the tick would
                       ' set told and close it, and told would be true afterwards. Leaving the
                       ' Using stops the polling so a later dialog is not caught.
                       Using UI.OnModal(Sub(box)
                                            told = True
                                            box.Close()
                                        End Sub)
                           f.BookmarkThisPageToolStripMenuItem.PerformClick()
                       End Using
                       Assert.False(told)
                       Assert.Equal(marks, Global.Epsilon.My.MySettings.Default.Bookmarks.Count)

                       f.NewTabToolStripMenuItem1.PerformClick()
                       Assert.Equal(3, f.TabControl1.Tabs.Count)

                       ' The toolbar's close button closes the selected tab and selects another.
                       f.ToolStripButton6.PerformClick()
                       Assert.Equal(2, f.TabControl1.Tabs.Count)
                       ' After the third tab closes, the test expects selection to return to the
                       ' second tab, the one selected before the third was added.
                       Assert.Same(second, f.TabControl1.SelectedTab)
                       Assert.True(second.AttachedControl.Visible)

                       ' A click on a tab selects it; a click on its close button closes it.
                       Dim mouseDown As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance)
                       ' OnMouseDown is protected, so it is invoked by reflection. Point (50, 12)
                       ' must fall on the first tab's header, since the test expects that tab to
                       ' be selected.
                       mouseDown.Invoke(f.TabControl1, {New MouseEventArgs(MouseButtons.Left, 1, 50, 12, 0)})
                       Assert.Same(first, f.TabControl1.SelectedTab)
                       Assert.True(first.AttachedControl.Visible)
                       ' Point (388, 14) must hit the second tab header's close button. Closing a
                       ' tab both removes its panel from Controls and disposes it.
                       mouseDown.Invoke(f.TabControl1, {New MouseEventArgs(MouseButtons.Left, 1, 388, 14, 0)})
                       Assert.Equal(1, f.TabControl1.Tabs.Count)
                       Assert.Same(first, f.TabControl1.SelectedTab)
                       Assert.DoesNotContain(second.AttachedControl, f.TabControl1.Controls.Cast(Of Control))
                       Assert.True(second.AttachedControl.IsDisposed)

                       ' Once the last tab is closed, Close Tab has nothing left to close.
                       f.ToolStripButton6.PerformClick()
                       Assert.Empty(f.TabControl1.Tabs)
                       ' With no tabs left, both close commands must return without throwing, and
                       ' the test fails on any exception.
                       f.ToolStripButton6.PerformClick()
                       f.CloseTabToolStripMenuItem.PerformClick()
                   Finally
                       f.Dispose()
                   End Try
               End Sub)
    End Sub

End Class
