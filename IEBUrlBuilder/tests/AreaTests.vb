''' <summary>
''' The Saved and Popular Areas tab: AreaShapes.txt in the program folder and the list beside it.
''' </summary>
Public Class AreaTests

    ''' <summary>
    ''' Path of the shapes file in the program folder; the tests read it directly so they check what
    ''' is on disk as well as what the list shows.
    ''' </summary>
    Private ReadOnly m_file As String = Path.Combine(Folder, "AreaShapes.txt")

    Private Function Shapes() As String()
        ' Lines starting with "#" are dropped, so the count lines up with the items in
        ' cboAreaShapes.
        Return File.ReadAllLines(m_file).Where(Function(l) Not l.StartsWith("#")).ToArray()
    End Function

    Private Function Listed(f As Form1) As String()
        Return f.cboAreaShapes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    Private Function StartWithBox() As Form1
        ' Fills the four bound boxes and picks the first event count; the saved lines in the first
        ' test end in 20, the count at index 0.
        Dim f = StartOnTab(0)
        f.txtLatMin.Text = "1.5"
        f.txtLatMax.Text = "2"
        f.txtLonMin.Text = "-3"
        f.txtLonMax.Text = "4"
        f.cboNumEvents.SelectedIndex = 0
        Return f
    End Function

    <Fact>
    Public Sub SaveShapeAppendsANewNameAndRewritesTheLineOfAnExistingOne()
        Dim f = StartWithBox()
        Dim count = Shapes().Length
        ' The reply is queued before the click because the name prompt opens inside PerformClick
        ' and the timer answers it there; the lower-case name is stored upper-cased, followed by
        ' the boxes in order and the event count.
        Answer("OK", "my area")
        f.cmdSaveShape.PerformClick()
        Assert.Equal("MY AREA,1.5,2,-3,4,20", Shapes().Last())
        Assert.Equal("MY AREA", f.cboAreaShapes.Text)

        ' The saved line holds 5 for "5x", so the trailing letter is dropped when the box is read.
        f.txtLatMax.Text = "5x"
        ' "My Area" matches the stored "MY AREA" and "Iceland" matches a default shape, so both
        ' lines are rewritten in place; only the first save added a line, hence count + 1.
        Answer("OK", "My Area")
        f.cmdSaveShape.PerformClick()
        Answer("OK", "Iceland")
        f.cmdSaveShape.PerformClick()
        Assert.Equal(count + 1, Shapes().Length)
        Assert.Equal({"ICELAND,1.5,5,-3,4,20", "MY AREA,1.5,5,-3,4,20"}, Shapes().Where(Function(l) l.StartsWith("ICELAND") OrElse l.StartsWith("MY AREA")))
        ' Both sides are sorted ordinally, so the list and the file must hold the same names
        ' whatever the list order.
        Assert.Equal(Shapes().Select(Function(l) l.Split(","c)(0)).OrderBy(Function(n) n, StringComparer.Ordinal),
                     Listed(f).OrderBy(Function(n) n, StringComparer.Ordinal))
        f = Restart(f)
        ' After the restart the list is rebuilt from the file, and Value2 of the found item reads
        ' back 5, the rewritten maximum latitude.
        Assert.Equal(5D, CType(f.cboAreaShapes.Items(f.cboAreaShapes.FindStringExact("MY AREA")), IEBUrlBuilder.T4N).Value2)
        Close(f)
    End Sub

    <Fact>
    Public Sub SaveShapeRefusesAnEmptyName()
        Dim f = StartWithBox()
        Dim before = File.ReadAllText(m_file)
        ' Two replies: a blank name for the prompt, then OK for the message that follows; the file
        ' must stay unchanged.
        Answer("OK", " ")
        Answer("OK")
        f.cmdSaveShape.PerformClick()
        Assert.Equal(2, Dialogs.Count)
        Assert.Equal(before, File.ReadAllText(m_file))
        Close(f)
    End Sub

    <Fact>
    Public Sub FillBoxesCopiesTheSelectedShape()
        Dim f = StartOnTab(2)
        ' The selected default shape's minimum longitude 170.5 is east of its maximum -164.8, so
        ' it spans 180° and is copied as stored.
        f.cboAreaShapes.SelectedIndex = f.cboAreaShapes.FindStringExact("FIJI/TONGA REGION(IEB)")
        f.cmdFillBoxes.PerformClick()
        Assert.Equal({"-32.2", "-12.1", "170.5", "-164.8"}, Bounds(f))
        Assert.Equal("1000", f.cboNumEvents.Text)
        ' Filling the boxes also switches back to tab 0.
        Assert.Equal(0, f.TabControl1.SelectedIndex)
        Close(f)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheShapeFromFileAndList()
        Dim f = StartOnTab(2)
        f.cboAreaShapes.SelectedIndex = f.cboAreaShapes.FindStringExact("ICELAND")
        ' Yes confirms the delete, and OK closes the message after it.
        Answer("Yes")
        Answer("OK")
        f.cmdDelCurrentShape.PerformClick()
        Assert.DoesNotContain(Shapes(), Function(l) l.StartsWith("ICELAND"))
        Assert.DoesNotContain("ICELAND", Listed(f))
        ' The list is reloaded from the file, so their counts stay equal.
        Assert.Equal(Shapes().Length, f.cboAreaShapes.Items.Count)
        Close(f)
    End Sub

    <Fact>
    Public Sub ImportAppendsTheValidLinesOnly()
        Dim f = StartOnTab(2)
        Dim import = Path.Combine(Path.GetTempPath(), "import-" & Guid.NewGuid().ToString("N") & ".csv")
        ' Only lines with six fields whose numbers parse are appended, upper-cased:
        ' "too,few,fields" has three fields and "bad,1,x,3,4,0" has a non-number.
        File.WriteAllLines(import, {"new one,1,2,3,4,0", "too,few,fields", "bad,1,x,3,4,0", "Second,-5.5,5,10,20,50"})
        Dim count = f.cboAreaShapes.Items.Count
        ' Three dialogs in order: OK to a notice, Open with the path typed into the file dialog's
        ' name box, then OK to the report.
        Answer("OK")
        Answer("Open", import)
        Answer("OK")
        f.cmdImportShapes.PerformClick()
        Assert.Equal({"NEW ONE,1,2,3,4,0", "SECOND,-5.5,5,10,20,50"}, Shapes().Skip(count))
        Assert.Equal(count + 2, f.cboAreaShapes.Items.Count)
        Assert.Subset(Listed(f).ToHashSet(), New HashSet(Of String) From {"NEW ONE", "SECOND"})
        Close(f)
    End Sub

    ''' <summary>
    ''' Closing first lets FormClosing save; the new form then reads the file and settings again.
    ''' </summary>
    Private Function Restart(f As Form1) As Form1
        Close(f)
        Return Start()
    End Function

    <Fact>
    Public Sub RebuildRewritesTheDefaultsOnceAtTheNextStart()
        Dim f = StartWithBox()
        Answer("OK", "first")
        f.cmdSaveShape.PerformClick()
        f = Restart(f)
        Assert.Contains("FIRST", Listed(f))

        f.TabControl1.SelectedIndex = 2
        Answer("Yes")
        f.cmdRebuildShapes.PerformClick()
        ' The button only sets the flag; the next start rewrites the defaults, dropping FIRST, and
        ' clears the flag, so the later save of SECOND survives the start after that.
        Assert.True(Settings.Default.RebuildShapes)
        f = Restart(f)
        Assert.DoesNotContain("FIRST", Listed(f))
        Assert.False(Settings.Default.RebuildShapes)

        f.txtLatMin.Text = "1"
        Answer("OK", "second")
        f.cmdSaveShape.PerformClick()
        f = Restart(f)
        Assert.Contains("SECOND", Listed(f))
        Close(f)
    End Sub

    <Fact>
    Public Sub EditHandsTheShapesFileToTheShell()
        Dim f = StartOnTab(2)
        ' No to the prompt opens nothing; Yes on the second click passes the file to the shell.
        Answer("No")
        f.cmdEdit.PerformClick()
        Answer("Yes")
        ' Mono cannot open a document through the shell here, so the hand-off ends in its error.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() f.cmdEdit.PerformClick())
        ' Each click showed one dialog.
        Assert.Equal(2, Dialogs.Count)
        Close(f)
    End Sub

End Class
