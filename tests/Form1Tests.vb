' Form1 as the program shows it, with romaja.mdb in the current folder.
Public Class Form1Tests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new Form1Tests for each test and disposes it after, so every test gets its
    ''' own shown form.
    ''' </summary>
    Private ReadOnly form As Form1

    Public Sub New()
        ' The failed-query test moves the current directory to a temporary folder, so each
        ' constructor points it back at the test binaries before the form is built.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        form = New Form1
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    <Fact>
    Public Sub WordByWordSpellsTableSyllablesAndKeepsTheRest()
        ' "김치" reads as "kimchi", while spaces, the comma and the line feed pass through; "쀍"
        ' comes back unchanged.
        form.hangeul_input.Text = "김치 안녕, 서울" & vbLf & "쀍"
        form.convert_button.PerformClick()
        Assert.Equal("kimchi annyeong, seoul" & vbLf & "쀍", form.konglish_output.Text)

        ' No click follows, so ticking the box must itself redo the conversion.
        form.showhyphens.Checked = True
        Assert.Equal("kim-chi an-nyeong-, seo-ul-" & vbLf & "쀍", form.konglish_output.Text)
    End Sub

    <Fact>
    Public Sub EachModeReconvertsToItsReading()
        form.hangeul_input.Text = "김치"
        ' Changing the mode reconverts at once; only the first letter differs between readings 1
        ' to 3, so that letter carries each mode's lead consonant.
        form.vmode.SelectedIndex = 1
        Assert.Equal("gimchi", form.konglish_output.Text)
        form.vmode.SelectedIndex = 2
        Assert.Equal("kimch'i", form.konglish_output.Text)
        form.vmode.SelectedIndex = 3
        Assert.Equal("cimchi", form.konglish_output.Text)
    End Sub

    <Fact>
    Public Sub EmptyInputLeavesTheOutput()
        ' Clicking with nothing to convert must not overwrite text already in the output.
        form.konglish_output.Text = "kimchi"
        form.convert_button.PerformClick()
        Assert.Equal("kimchi", form.konglish_output.Text)
    End Sub

    <Fact>
    Public Sub ContextMenusClearAndDelete()
        ' The CType gives both tuples the element type Tuple(Of ContextMenu, TextBoxBase), so one
        ' array covers the two menus and their boxes.
        For Each pair As Tuple(Of ContextMenu, TextBoxBase) In {Tuple.Create(form.hangeul_field, CType(form.hangeul_input, TextBoxBase)), Tuple.Create(form.konglish_field, CType(form.konglish_output, TextBoxBase))}
            pair.Item2.Text = "서울"
            Click(pair.Item1, "Clear All")
            Assert.Equal("", pair.Item2.Text)
            pair.Item2.Text = "서울"
            ' Delete is clicked after Select All, so the check covers deleting a full selection.
            Click(pair.Item1, "Select All")
            Click(pair.Item1, "Delete")
            Assert.Equal("", pair.Item2.Text)
        Next
    End Sub

    <Fact>
    Public Sub FailedQueryShowsTheErrorAndClearsTheOutput()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        ' An empty file is an SQLite database with no tables, so the query finds no romaja table.
        IO.File.WriteAllBytes(IO.Path.Combine(folder, "romaja.mdb"), New Byte() {})
        ' The current directory is switched before New, so this form works against the empty file.
        Environment.CurrentDirectory = folder
        Dim tableless As New Form1
        tableless.Show()
        tableless.hangeul_input.Text = "김치"
        tableless.konglish_output.Text = "kimchi"
        Dim dialogs As Integer
        ' A Windows Forms timer ticks on the UI thread, so it still runs while a dialog's message
        ' loop holds PerformClick; each tick closes every open form that is not a Form1 and counts
        ' it.
        Using closer As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray
                                            If TypeOf open IsNot Form1 Then dialogs += 1 : open.Close()
                                        Next
                                    End Sub
            closer.Start()
            tableless.convert_button.PerformClick()
        End Using
        ' Exactly one dialog must have appeared, and the old "kimchi" must be gone.
        Assert.Equal(1, dialogs)
        Assert.Equal("", tableless.konglish_output.Text)
        tableless.Close()
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Items are matched on exact text; a text matching nothing clicks nothing, so the following
    ''' assertion fails instead of this helper throwing.
    ''' </summary>
    Private Shared Sub Click(ByVal menu As ContextMenu, ByVal text As String)
        For Each item As MenuItem In menu.MenuItems
            If item.Text = text Then item.PerformClick()
        Next
    End Sub
End Class
