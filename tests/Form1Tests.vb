Imports System.IO

' Each test drives Form1 as a user would: it clicks on a shown form and answers the dialog that
' the click opens from a timer, which ticks inside that dialog's loop.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder under the temporary path for each instance, so one test's files never
    ''' meet another's. Dispose deletes it along with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New Form1

    ''' <summary>
    ''' CreateDirectory makes the folder and its "sub" child in one call. The form is shown so that
    ''' its buttons are visible, which PerformClick needs before it raises Click.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        form.Show()
    End Sub

    ''' <summary>
    ''' Closes the form, then deletes the folder recursively, including any .bak files a test left
    ''' behind.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The name may include a subfolder, such as "sub\b.obj". The full path is returned so tests
    ''' can compare it with the list items.
    ''' </summary>
    Private Function Made(name As String, text As String) As String
        Dim file As String = Path.Combine(folder, name)
        System.IO.File.WriteAllText(file, text)
        Return file
    End Function

    Private Function List() As CheckedListBox
        Return CType(form.Controls("CheckedListBox1"), CheckedListBox)
    End Function

    ' Clicks the button and hands the dialog that it opens to answer.
    Private Sub ClickAndAnswer(button As String, answer As Action(Of Form))
        ' PerformClick blocks while the modal dialog runs its own message loop, and the timer
        ' ticks inside that loop. Each tick looks for the newest modal form and, if none is open
        ' yet, tries again 100 ms later. The timer stops before answering so the dialog is
        ' answered only once. It is disposed after the click, and so the dialog, has finished.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   answer(dialog)
                               End Sub
        timer.Start()
        CType(form.Controls(button), Button).PerformClick()
        timer.Dispose()
    End Sub

    ''' <summary>
    ''' Only direct children are searched. First throws if nothing matches, which fails the test.
    ''' </summary>
    Private Shared Function Child(dialog As Form, found As Func(Of Control, Boolean)) As Control
        Return dialog.Controls.Cast(Of Control).First(found)
    End Function

    ''' <summary>
    ''' Matches a button by its exact caption, such as "OK" or "Cancel".
    ''' </summary>
    Private Shared Sub Press(dialog As Form, text As String)
        CType(Child(dialog, Function(c) TypeOf c Is Button AndAlso c.Text = text), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub StartShowsTheMainWindow()
        ' These are set inside the tick and read after the entry point returns.
        Dim main As Form = Nothing, shown As Boolean, pattern As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        ' The entry point runs its own message loop until the main window closes. This tick
        ' records the newest Form1, the one the entry point opened after the fixture's form, and
        ' then closes it so the call returns.
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   main = Application.OpenForms.OfType(Of Form1).Last()
                                   shown = main.Visible
                                   pattern = main.Controls("TextBox1").Text
                                   main.Close()
                               End Sub
        timer.Start()
        ' Passes a single argument, an empty string array, as the command-line arguments.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        Assert.True(shown)
        Assert.NotSame(form, main)
        Assert.Equal("Model File Replacer - By Contoso Labs", main.Text)
        Assert.Equal("*.obj", pattern)
    End Sub

    <Fact>
    Public Sub OpenFolderListsTheMatchesOnce()
        Dim a As String = Made("a.obj", "a"), b As String = Made(Path.Combine("sub", "b.obj"), "b")
        Made("c.txt", "c")
        For i As Integer = 1 To 2
            ClickAndAnswer("Button1", Sub(dialog)
                                          ' The path is set late-bound on the object held in the
                                          ' dialog's private "owner" field, then OK confirms it.
                                          Dim browser As Object = dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                                          browser.SelectedPath = folder
                                          Press(dialog, "OK")
                                      End Sub)
        Next
        Assert.Equal({a, b}, List.Items.Cast(Of String).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub BrowseSetsTheReplacingFileUnlessCancelled()
        Dim file As String = Made("new.obj", "new")
        ClickAndAnswer("Button3", Sub(dialog)
                                      ' The focused combo box takes the typed file name, and Open
                                      ' accepts the full path.
                                      Child(dialog, Function(c) TypeOf c Is ComboBox AndAlso c.Focused).Text = file
                                      Press(dialog, "Open")
                                  End Sub)
        Assert.Equal(file, form.Controls("TextBox2").Text)
        ' Cancel must leave the earlier choice in TextBox2.
        ClickAndAnswer("Button3", Sub(dialog) Press(dialog, "Cancel"))
        Assert.Equal(file, form.Controls("TextBox2").Text)
    End Sub

    <Fact>
    Public Sub ReplaceKeepsABackupOfEachCheckedFile()
        Dim a As String = Made("a.obj", "old a"), b As String = Made(Path.Combine("sub", "b.obj"), "old b")
        ' Only a is checked, so b must keep its text and get no backup.
        List.Items.AddRange({a, b})
        List.SetItemChecked(0, True)
        form.Controls("TextBox2").Text = Made("new.obj", "new")
        Dim title As String = Nothing, message As Object = Nothing
        ' Each call overwrites title and message with those of the latest dialog, read from its
        ' caption and its private "msgbox_text" field.
        Dim replace As Action = Sub() ClickAndAnswer("Button2", Sub(dialog)
                                                                    title = dialog.Text
                                                                    message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                                                                    Press(dialog, "OK")
                                                                End Sub)
        replace()
        Assert.Equal("new", System.IO.File.ReadAllText(a))
        Assert.Equal("old a", System.IO.File.ReadAllText(a & ".bak"))
        Assert.Equal("old b", System.IO.File.ReadAllText(b))
        Assert.False(System.IO.File.Exists(b & ".bak"))
        Assert.Equal("Finished", title)
        Assert.Equal("File replacing completed.", message)
        ' Again, the first backup stays; a missing replacing file, or the replacing file itself, is left as it is.
        replace()
        Assert.Equal("old a", System.IO.File.ReadAllText(a & ".bak"))
        ' A path that does not exist must produce the not-found message.
        form.Controls("TextBox2").Text = Path.Combine(folder, "none.obj")
        replace()
        Assert.Equal("The replacing file was not found.", message)
        ' Replacing a with itself must leave its "new" text intact.
        form.Controls("TextBox2").Text = a
        replace()
        Assert.Equal("new", System.IO.File.ReadAllText(a))
    End Sub

    <Fact>
    Public Sub ContextMenuChecksAndUnchecksEveryItem()
        ' The menu items are found by name in the list's context menu. Select all checks all three
        ' items, and Deselect all clears every check.
        List.Items.AddRange({"x.obj", "y.obj", "z.obj"})
        List.ContextMenuStrip.Items("SelectAllToolStripMenuItem").PerformClick()
        Assert.Equal(3, List.CheckedItems.Count)
        List.ContextMenuStrip.Items("DeselectAllToolStripMenuItem").PerformClick()
        Assert.Equal(0, List.CheckedItems.Count)
    End Sub
End Class
