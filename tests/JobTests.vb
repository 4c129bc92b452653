''' <summary>
''' Each job of the form, driven as a user drives it: links through OnLinkClicked, buttons through
''' PerformClick, a save dialog's choice through OnFileOk, and every message box answered.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own randomly named folder under the temp path, so files chosen through
    ''' the save dialogs never meet another test's files; Dispose deletes the folder and all it
    ''' holds.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly form As New MainForm()

    Public Sub New()
        ' A control on a hidden form reports Visible as False, so the form is shown first for the
        ' tests' Visible checks to see what the form itself sets.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        Directory.Delete(folder, True)
    End Sub

    Private Shared Sub Raise(target As Object, name As String, e As EventArgs)
        ' Invokes the protected On… method by reflection, as the control does on real input, so
        ' every handler of that event runs without a mouse or keyboard.
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Private Shared Sub Click(link As LinkLabel)
        ' Raising the event with the label's first link stands for a click on that link.
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    Private Function Choose(dialog As SaveFileDialog, name As String) As String
        ' A full path inside the test folder, then OnFileOk with an uncancelled CancelEventArgs,
        ' acts as if the user pressed Save, without the dialog ever opening.
        dialog.FileName = Path.Combine(folder, name)
        Raise(dialog, "OnFileOk", New CancelEventArgs())
        Return dialog.FileName
    End Function

    ''' <summary>
    ''' Presses Run with each message box that it opens recorded and closed. Mono's message box form
    ''' keeps its text in msgbox_text.
    ''' </summary>
    Private Function Run() As List(Of String)
        Dim messages As New List(Of String)
        ' The timer ticks on the UI thread even while PerformClick is blocked inside a message
        ' box's modal loop; each tick records and closes every visible modal form, which lets the
        ' click return, and the list keeps the boxes in the order they appeared.
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                    messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                    box.Close()
                Next
            End Sub
        timer.Start()
        form.Button1.PerformClick()
        ' Stopping here keeps the timer from closing dialogs that later steps open.
        timer.Stop()
        Return messages
    End Function

    ''' <summary>Fills in genome size, A, T, G and C, then the reads' coverage, insert and read length.</summary>
    Private Sub Fill(ParamArray values() As String)
        Dim boxes = {form.TextBox16, form.TextBox14, form.TextBox13, form.TextBox12, form.TextBox11, form.TextBox7, form.TextBox8, form.TextBox9}
        For n = 0 To boxes.Length - 1
            ' Boxes past the given values are cleared, so nothing from an earlier Fill survives:
            ' Fill("", "100") empties every box except A, which gets 100.
            boxes(n).Text = If(n < values.Length, values(n), "")
        Next
    End Sub

    ''' <summary>
    ''' Runs a 200-base genome with reads at coverage 2, insert 50 and read length 20, of the type
    ''' that readType picks; gives back the genome and the reads file's lines.
    ''' </summary>
    Private Function CutReads(readType As RadioButton) As (Genome As String, Lines As String())
        Click(form.SubmitLink)
        Fill("200", "25", "25", "25", "25", "2", "50", "20")
        ' RadioButton1 shows the read inputs, which must be set before a read type is picked.
        form.RadioButton1.PerformClick()
        readType.PerformClick()
        Dim readsFile = Choose(form.SaveFileDialog2, "reads.fa")
        Dim genomeFile = Choose(form.SaveFileDialog1, "genome.fa")
        Assert.Equal(New List(Of String) From {"Genome is prepared.", "Success!!!"}, Run())
        Return (File.ReadAllLines(genomeFile)(1), File.ReadAllLines(readsFile))
    End Function

    <Fact>
    Public Sub EachLinkShowsItsPage()
        For Each page In {(form.HomeLink, "About this software "), (form.ContactLink, "Contact"), (form.TeamLink, "Who Are We?"),
                          (form.SupplementaryLink, "Supplimentary"), (form.HelpLink, "Help"), (form.FooterHomeLink, "About this software "),
                          (form.FooterContactLink, "Contact"), (form.FooterTeamLink, "Who Are We?"),
                          (form.FooterSupplementaryLink, "Supplimentary"), (form.FooterHelpLink, "Help")}
            ' Returns to the submission page through the submit link in the same group as the link
            ' under test, so each click is seen to switch away from that page.
            Click(If(page.Item1.Parent Is form.gbintlnk, form.SubmitLink, form.FooterSubmitLink))
            Assert.Equal("Submission Page", form.lblcontact.Text)
            Assert.True(form.SubmitPanel.Visible AndAlso Not form.wbcontact.Visible)
            Click(page.Item1)
            Assert.Equal(page.Item2, form.lblcontact.Text)
            Assert.True(form.wbcontact.Visible AndAlso Not form.SubmitPanel.Visible, page.Item1.Name)
        Next
    End Sub

    <Fact>
    Public Sub ChosenOutputFilesFillTheirBoxes()
        Assert.Equal(Choose(form.SaveFileDialog1, "genome.fa"), form.TextBox6.Text)
        Assert.Equal(Choose(form.SaveFileDialog2, "reads.fa"), form.TextBox10.Text)
    End Sub

    <Fact>
    Public Sub NoHidesTheReadInputsAndYesShowsThem()
        Click(form.SubmitLink)
        Dim inputs As Control() = {form.GroupBox2, form.TextBox7, form.TextBox8, form.TextBox9, form.TextBox10, form.Button3, form.Label6, form.Label7, form.Label8, form.Label10}
        form.RadioButton2.PerformClick()
        Assert.All(inputs, Sub(input) Assert.False(input.Visible, input.Name))
        form.RadioButton1.PerformClick()
        Assert.All(inputs, Sub(input) Assert.True(input.Visible, input.Name))
    End Sub

    <Fact>
    Public Sub RunWritesAGenomeOfTheGivenSizeFromTheGivenBases()
        Click(form.SubmitLink)
        ' G is 0 and C stays empty, so the genome may only hold A and T.
        Fill("150", "50", "50", "0")
        Dim genomeFile = Choose(form.SaveFileDialog1, "genome.fa")
        Assert.Equal(New List(Of String) From {"Genome is prepared."}, Run())
        Dim lines = File.ReadAllLines(genomeFile)
        Assert.Equal(2, lines.Length)
        Assert.Equal(">reference_genome", lines(0))
        Assert.Matches("^[AT]{150}$", lines(1))
        ' The Contains checks require each base with a nonzero share to turn up at least once.
        Assert.Contains("A", lines(1))
        Assert.Contains("T", lines(1))
    End Sub

    <Fact>
    Public Sub SingleEndReadsAreCutFromTheGenome()
        Dim reads = CutReads(form.RadioButton3)
        Dim sequence = reads.Genome, lines = reads.Lines
        ' Coverage 2 × size 200 ÷ read length 20 gives 20 reads at two lines each, 40 lines.
        Assert.Equal(2 * 200 * 2 \ 20, lines.Length)
        For n = 0 To lines.Length - 1 Step 2
            Assert.Equal(">read", lines(n))
            Assert.Equal(20, lines(n + 1).Length)
            ' Each read must appear on the genome's forward strand.
            Assert.Contains(lines(n + 1), sequence)
        Next
    End Sub

    <Fact>
    Public Sub PairedEndMatesComeFromBothEndsOfOneInsert()
        Dim reads = CutReads(form.RadioButton4)
        Dim sequence = reads.Genome, lines = reads.Lines
        ' 4 × 200 × 2 ÷ 20 gives 80 lines, four for each pair.
        Assert.Equal(4 * 200 * 2 \ 20, lines.Length)
        ' Reverses the bases and maps A↔T and G↔C through the two strings: "AAG" reversed is
        ' "GAA", which becomes "CTT".
        Dim complement = Function(bases As String) New String(bases.Reverse().Select(Function(b) "TACG"("ATGC".IndexOf(b))).ToArray())
        For n = 0 To lines.Length - 1 Step 4
            Assert.Equal({">mate1", ">mate2"}, {lines(n), lines(n + 2)})
            Dim mate1 = lines(n + 1), mate2 = lines(n + 3)
            ' Some insert start s, from 0 to 150, must give mate1 as the 20 bases at s and mate2
            ' as the reverse complement of the insert's last 20 bases; for s = 0 that is bases 30
            ' to 49.
            Assert.True(Enumerable.Range(0, 200 - 50 + 1).Any(Function(s) sequence.Substring(s, 20) = mate1 AndAlso complement(sequence.Substring(s + 50 - 20, 20)) = mate2), mate1 & " " & mate2)
        Next
    End Sub

    <Fact>
    Public Sub RunReportsWhatIsWrongWithTheInputs()
        Click(form.SubmitLink)
        Dim genomeFile = Choose(form.SaveFileDialog1, "genome.fa")
        Fill("", "100")
        Assert.Equal(New List(Of String) From {"Please submit the size of genome."}, Run())
        Assert.False(File.Exists(genomeFile))
        ' Only A, T and G are given here, 50 + 40 = 90, and no read inputs are shown yet.
        Fill("10", "50", "40")
        Assert.Equal(New List(Of String) From {"Sum of A,T,G and C should be 100."}, Run())
        form.RadioButton1.PerformClick()
        Dim readsFile = Choose(form.SaveFileDialog2, "reads.fa")
        ' Each case sets coverage, insert and read length for a 10-base genome: read length 0,
        ' insert 5 shorter than read 8, and insert 10 equal to the genome size.
        For Each wrong In {({"1", "5", "0"}, "Please give read length value. "), ({"1", "5", "8"}, "Insert length should be greater than read length."),
                           ({"1", "10", "5"}, "Insert length should be less than the size of genome.")}
            ' Five genome values and three read values fill all eight boxes.
            Fill({"10", "100", "", "", ""}.Concat(wrong.Item1).ToArray())
            Assert.Equal(New List(Of String) From {"Genome is prepared.", wrong.Item2}, Run())
            Assert.False(File.Exists(readsFile))
        Next
        ' With the read inputs switched off, an empty TextBox6 is the only fault left.
        form.RadioButton2.PerformClick()
        File.Delete(genomeFile)
        form.TextBox6.Text = ""
        Assert.Equal(New List(Of String) From {"Please give a output file name."}, Run())
        Assert.False(File.Exists(genomeFile))
    End Sub
End Class
