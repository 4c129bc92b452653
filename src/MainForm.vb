' Builds a random DNA sequence from a target length and A/T/G/C percentages and writes it as one
' FASTA-style record. It can then cut fixed-length fragments from that sequence and write them as
' single-end or paired-end reads. Button1_Click does all the work in one pass: it validates the
' inputs, builds a base pool, samples the genome, writes it, and then validates the read settings
' and writes the reads. The two save dialogs copy their chosen paths into text boxes, and the
' generator only checks those boxes for emptiness; it opens the files through the dialogs'
' FileName values. The other handlers show or hide the read controls and swap the informational
' page shown in an embedded browser.
Imports System.IO
Imports System.Text.RegularExpressions
Public Class MainForm
    Private Sub SaveFileDialog2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog2.FileOk
        ' This runs only when the user confirms a name, so the box shows the reads path that
        ' Button1_Click later tests for emptiness. The reads writer opens SaveFileDialog2.FileName
        ' directly.
        TextBox10.Text = SaveFileDialog2.FileName

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        ' This mirrors the reads dialog for the genome file: the box is only tested for emptiness,
        ' and the writer uses SaveFileDialog1.FileName.
        TextBox6.Text = SaveFileDialog1.FileName

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The pattern *.* lists every file under the single filter entry.
        SaveFileDialog2.Filter = "Text File|*.*"
        ' The dialog result is ignored. On cancel FileOk never fires, so the text box keeps
        ' whatever it held before.
        SaveFileDialog2.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog1.Filter = "Text File|*.*"
        SaveFileDialog1.ShowDialog()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' This hides the read-generation inputs. Button1_Click makes reads only while RadioButton1
        ' is checked.
        If (RadioButton2.Checked) Then
            GroupBox2.Visible = False
            TextBox10.Visible = False
            TextBox7.Visible = False
            TextBox8.Visible = False
            TextBox9.Visible = False
            Label6.Visible = False
            Label7.Visible = False
            Label8.Visible = False
            Label10.Visible = False
            Button3.Visible = False

        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' This shows the same ten controls that the RadioButton2 handler hides. The two lists must
        ' be kept in step when controls are added or removed.
        If (RadioButton1.Checked) Then
            GroupBox2.Visible = True
            TextBox10.Visible = True
            TextBox7.Visible = True
            TextBox8.Visible = True
            TextBox9.Visible = True
            Label6.Visible = True
            Label7.Visible = True
            Label8.Visible = True
            Label10.Visible = True
            Button3.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' This runs the whole job: it reads the genome inputs, builds a base pool sized by the
    ''' percentages, samples genomeSize bases from it, writes the genome, and then optionally cuts
    ''' reads from that same sequence.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty box leaves the value at zero, which the checks below report. Text that is not a
        ' whole number makes Convert.ToInt32 throw FormatException, and nothing in this method
        ' catches it.
        Dim genomeSize As Integer = 0
        Dim Ar As Double
        If TextBox16.Text <> "" Then genomeSize = Convert.ToInt32(TextBox16.Text())
        Ar = 0
        ' The percentages are held as Doubles but parsed as whole numbers, so an entry such as
        ' 25.5 throws here instead of being accepted.
        If TextBox14.Text <> "" Then Ar = Convert.ToInt32(TextBox14.Text())
        Dim Tr As Double
        Tr = 0
        If TextBox13.Text <> "" Then Tr = Convert.ToInt32(TextBox13.Text())
        Dim Gr As Double
        Gr = 0
        If TextBox12.Text <> "" Then Gr = Convert.ToInt32(TextBox12.Text())
        Dim Cr As Double
        Cr = 0
        If TextBox11.Text <> "" Then Cr = Convert.ToInt32(TextBox11.Text())
        Dim val As Integer
        ' Each part is a whole number, so the sum is exact. The check below accepts only a total
        ' of exactly 100, as in 75 + 5 + 5 + 15.
        val = Ar + Tr + Gr + Cr
        ' The checks run in order and stop at the first failure, so each click shows at most one
        ' message.
        If genomeSize = 0 Then
            MsgBox("Please submit the size of genome.")
            Exit Sub
        End If
        If genomeSize < 0 Then
            MsgBox("This is not the correct value for size of a genome.")
            Exit Sub
        End If
        ' Zero passes this check; that base then gets no entries in the pool and can never be
        ' drawn.
        If Ar < 0 Then
            MsgBox("Value of A must be greater than 0.")
            Exit Sub

        End If
        If Tr < 0 Then
            MsgBox("Value of T must be greater than 0.")
            Exit Sub

        End If
        If Gr < 0 Then
            MsgBox("Value of G must be greater than 0. ")
            Exit Sub

        End If
        If Cr < 0 Then
            MsgBox("Value of C must be greater than 0.")
            Exit Sub

        End If
        If val <> 100 Then
            MsgBox("Sum of A,T,G and C should be 100.")
            Exit Sub
        End If
        Dim a As Integer
        ' Integer assignment rounds the Double result, and halves go to the even number. 75% of
        ' 1,000,000 gives 750,000, but 25% of 10 gives 2.5, which becomes 2, so the pool can be a
        ' few bases short of or over genomeSize.
        a = Ar * genomeSize / 100
        Dim t As Integer
        t = Tr * genomeSize / 100
        Dim g As Integer
        g = Gr * genomeSize / 100
        Dim c As Integer
        c = Cr * genomeSize / 100
        ' Each pool block is built by appending one character per loop pass.
        Dim a1, t1, g1, c1 As Char
        a1 = "A"
        Dim aa As String = ""
        ' String to hold the entire nucleotides of A

        ' Loop to add 'A' char to the variable 'aa' to the number of values specified.
        For x As Integer = 1 To a
            aa = aa & a1
        Next
        t1 = "T"
        Dim tt As String = ""
        ' String to hold the entire nucleotides of T
        ' Loop to add 'T' char to the variable 'tt' to the number of values specified.
        For x As Integer = 1 To t
            tt = tt & t1
        Next
        g1 = "G"
        Dim gg As String = ""
        ' String to hold the entire nucleotides of G
        ' Loop to add 'G' char to the variable 'gg' to the number of values specified
        For x As Integer = 1 To g
            gg = gg & g1
        Next
        c1 = "C"
        Dim cc As String = ""
        ' String to hold the entire nucleotides of C
        ' Loop to add 'C' char to the variable 'cc' to the number of values specified
        For x As Integer = 1 To c
            cc = cc & c1

        Next
        Dim strseq As String
        strseq = ""
        ' The blocks are joined as A, T, G, C, but their order has no effect because positions are
        ' drawn at random below. What matters is each letter's share of the pool. With 75/5/5/15
        ' and genomeSize 1000, each draw is A with chance 750 in 1000. Draws are with replacement,
        ' so the written genome matches the percentages only on average.
        strseq = strseq & aa
        strseq = strseq & tt
        strseq = strseq & gg
        strseq = strseq & cc
        ' Prepare an array holding the string characters'
        Dim charArray As String() = Regex.Split(strseq, "")
        Dim strResult As String = ""
        ' Loop through the length of reference genome
        For x As Integer = 1 To genomeSize
            ' Get a random number'
            Dim rnd As New Random()
            ' Next excludes its upper bound, so j runs from 1 to Length - 2, the indexes that hold
            ' real characters. For "AT", Next(1, 3) gives 1 or 2.
            Dim j As Integer = rnd.Next(1, charArray.Length - 1)
            ' The pause lets the tick count move on before the next Random is built. It also adds
            ' at least genomeSize × 10 ms to every run, so 10,000 bases cost about 100 seconds of
            ' sleeping.
            Threading.Thread.Sleep(10)
            ' Add a random character to the result string'
            Dim character As Char = CChar(charArray(j))
            ' strResult grows by one character per pass and ends with exactly genomeSize
            ' characters, whatever the pool's length.
            strResult += character

        Next
        ' A missing genome name shows a message but does not stop the method. The read step below
        ' still runs on the sequence just sampled.
        If (TextBox6.Text = "") Then
            MsgBox("Please give a output file name.")
        Else
            ' An existing file at this path is overwritten, because this StreamWriter constructor
            ' does not append.
            Dim obj As StreamWriter = New StreamWriter(SaveFileDialog1.FileName)
            ' The file holds one header line followed by the whole sequence on a single unwrapped
            ' line.
            obj.WriteLine(">reference_genome")
            obj.WriteLine(strResult)
            ' Close flushes the buffered text to disk; Dispose after Close has nothing further to
            ' release.
            obj.Close()
            obj.Dispose()
            MsgBox("Genome is prepared.")
        End If

        ' The read settings are read and checked only at this point, after the slow genome
        ' sampling has finished and the genome has been written.
        If (RadioButton1.Checked) Then
            Dim coverage As Integer = 0
            If TextBox7.Text <> "" Then coverage = Convert.ToInt32(TextBox7.Text())
            Dim insertLength As Integer = 0
            If TextBox8.Text <> "" Then insertLength = Convert.ToInt32(TextBox8.Text())
            Dim readLength As Integer = 0
            If TextBox9.Text <> "" Then readLength = Convert.ToInt32(TextBox9.Text())
            ' As with the genome inputs, each check ends the method at the first failure. The
            ' genome file already written stays on disk.
            If coverage = 0 Then
                MsgBox("Please give coverage value. ")
                Exit Sub
            End If
            If coverage < 0 Then
                MsgBox("Value of coverage must be greater than 0.")
                Exit Sub
            End If
            If insertLength = 0 Then
                MsgBox("Please give insert length value. ")
                Exit Sub
            End If
            If insertLength < 0 Then
                MsgBox("Value of insert length must be greater than 0.")
                Exit Sub
            End If
            If readLength = 0 Then
                MsgBox("Please give read length value. ")
                Exit Sub
            End If
            If readLength < 0 Then
                MsgBox("Value of read length must be greater than 0.")
                Exit Sub
            End If
            ' Equal lengths pass this check. Then each fragment is exactly one read long, and both
            ' mates cover the same bases from opposite strands.
            If insertLength < readLength Then
                MsgBox("Insert length should be greater than read length.")
                Exit Sub
            End If
            If insertLength >= genomeSize Then
                MsgBox("Insert length should be less than the size of genome.")
                Exit Sub
            End If
            ' Expected coverage is reads × read length ÷ genome size, so the read count is
            ' genomeSize × coverage ÷ read length. For example, 1,000,000 × 40 ÷ 100 gives 400,000.
            ' The genomeSize × coverage product is Integer arithmetic, and it raises OverflowException
            ' once it passes Integer.MaxValue, as with 6,000,000 × 400.
            Dim readCount As Integer = (genomeSize * coverage / readLength)
            ' Declared outside the loop, rev is overwritten on each pass with the current
            ' fragment's tail.
            Dim rev As String = ""
            ' A missing reads name ends the read step with only this message, and no reads file is
            ' opened.
            If TextBox10.Text = "" Then
                MsgBox("Please give a output file name for reads.")
            Else
                ' Using closes and flushes the file even if a Substring call throws partway
                ' through the loop.
                Using obj1 As StreamWriter = New StreamWriter(SaveFileDialog2.FileName)
                ' One generator made before the loop serves every read, so this loop needs no
                ' pause between draws.
                Dim rndr As New Random()
                ' Read length is below the insert length or equal to it, the insert is shorter
                ' than the genome, and coverage is at least 1. So genomeSize × coverage ÷
                ' readLength is above 1, and the loop always runs at least once.
                For x As Integer = 1 To readCount
                    Dim total As Integer = genomeSize - insertLength
                    ' Next(1, total) returns a start from 1 to genomeSize - insertLength - 1, so
                    ' start + insertLength never passes the last base. With genomeSize = 1000 and
                    ' insertLength = 400 the start falls in 1..599. The check above keeps
                    ' genomeSize - insertLength at 1 or more, which Next needs.
                    Dim randr As Integer = rndr.Next(1, total)
                    Dim endr As Integer = randr + insertLength
                    ' endr - randr always equals insertLength, so every fragment is exactly the
                    ' insert length.
                    Dim lenr As Integer = endr - randr
                    ' Substring is zero-based, so the fragment covers indexes randr through randr
                    ' + insertLength - 1. With genome 1000, insert 400 and the largest start 599,
                    ' the last index taken is 998.
                    Dim fin As String = strResult.Substring(randr, lenr)
                    ' The forward read is the first readLength bases of the fragment. The
                    ' insertLength ≥ readLength check above keeps this in range.
                    Dim readsf = fin.Substring(0, readLength)

                    ' Single-end output writes one record per fragment, and every record has the
                    ' same header.
                    If RadioButton3.Checked = True Then
                        obj1.WriteLine(">read")
                        obj1.WriteLine(readsf)
                    End If
                    If RadioButton4.Checked = True Then
                        ' This takes the fragment's last readLength bases. With insert 400 and
                        ' read 36, it starts at index 364 of fin.
                        rev = fin.Substring(fin.Length() - readLength, readLength)
                        Dim charR As String = ""
                        Dim rev2 As String = ""
                        ' Each base is swapped for its pair, A with T and G with C. Any other
                        ' character would be dropped, but the pool only ever holds these four.
                        For xRev As Integer = 0 To rev.Length() - 1
                            charR = rev.Substring(xRev, 1)
                            If charR = "A" Then
                                rev2 = rev2 & "T"
                            ElseIf charR = "G" Then
                                rev2 = rev2 & "C"
                            ElseIf charR = "C" Then
                                rev2 = rev2 & "G"
                            ElseIf charR = "T" Then
                                rev2 = rev2 & "A"
                            End If
                        Next

                        ' Reversing the complemented tail gives the opposite strand read from its
                        ' own start. For example, "AAGC" complements to "TTCG", which reverses to
                        ' "GCTT".
                        Dim rev1 As String = StrReverse(rev2)

                        ' Each fragment writes its two mates next to each other, so paired-end
                        ' files hold twice as many records as readCount.
                        obj1.WriteLine(">mate1")
                        obj1.WriteLine(readsf)

                        obj1.WriteLine(">mate2")
                        obj1.WriteLine(rev1)
                    End If
                Next
                End Using
                ' This message is shown once, after the Using block has closed the reads file.
                MsgBox("Success!!!")
            End If
        End If


    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This lays out the header, the two link groups, the title, the content area and the
        ' footer through LayoutHelper. Child controls are passed as name strings that match this
        ' form's control names, so renaming a control means changing the string here too.
        Dim cp As New LayoutHelper()
        cp.Set_Object(Me, 100, 96, 0, 0)
        cp.Set_ChildObject(Me, "HeaderPanel", 100, 18, 0, 0)
        cp.Set_ChildObject(HeaderPanel, "lblhadtit", 40, 10, 28, 6)


        cp.Set_Parent_n_ChildObject(gbintlnk, 13, 30, 1, 24, 8, 4, 9, 1)
        cp.Set_Parent_n_ChildObject(ExternalLinksGroup, 13, 22, 1, 58, 8, 4, 9, 1)
        cp.Set_ChildObject(Me, "wbtit", 83, 5, 16, 22)

        cp.Set_ChildObject(Me, "tlpcontact", 80, 78, 16, 28)
        cp.Set_ChildObject(tlpcontact, "lblcontact", 79, 4, 1, 1)
        cp.Set_ChildObject(tlpcontact, "pnlmain", 79, 72, 0, 0)
        cp.Set_ChildObject(pnlmain, "wbcontact", 79, 72, 0, 0)
        cp.Set_ChildObject(pnlmain, "SubmitPanel", 70, 60, 5, 5)
        cp.Set_ChildObject(Me, "FooterPanel", 100, 5, 0, 86)
        cp.Set_ChildObject(FooterPanel, "tlpfooter", 38, 3, 31, 1)
        ' This is the page shown before any link is clicked. Its text is close to Call_Home's but
        ' stored separately, so editing one does not change the other.
        wbcontact.DocumentText = "<html><body bgcolor='#ECE9D8' style='color:Black;' ><div align='justify'> <b> This software can be used for generation of hypothetical/artificial genome and simulated short reads of hypothetical genome. This data (hypothetical genome and simulated short reads) is important for benchmarking of genome assembler.<br>This software will generate, Illumina type single end or paired end reads. Error free reads are generated by this software, will be the same type as produced by Illumina's Solexa technology.<br/>This software requires some parameters which are necessary for the generation of Solexa type reads.Sequencing strategy adopted in this software is same as Solexa technology.<br/>The reads generated will be error free, as the reads are generated by the fragmentation of genome and doesn’t have vector contamination.<br/>Reads can be assembled into complete genome by these genome assemblers and then the assembled genome can be aligned to the reference genome (created by this software) with the help of BLAT(Kent,2002). </b></div>  </body></html>"

        ' The title strip is a separate browser control with its own document, independent of the
        ' content page.
        wbtit.DocumentText = "<html><body bgcolor='#ECE9D8' style='border:2px;font-size:30px; font-weight:bold;font-family:Monotype Corsiva; color:ForestGreen; margin-top:auto;'><marquee behavior='ALTERNATE' scrollamount='2'>Welcome!!!</marquee></body></html>"

    End Sub


    Private Sub lnklblhome_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HomeLink.LinkClicked
        ' The header and footer home links both go through Call_Home, so the page is defined in
        ' one place.
        Call_Home()
    End Sub

    Private Sub lnklblcontact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ContactLink.LinkClicked
        Call_Contact()
    End Sub

    Private Sub lnklblteam_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TeamLink.LinkClicked
        Call_Team()
    End Sub

    Private Sub lnklblsmt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SupplementaryLink.LinkClicked
        Call_Supplementary()
    End Sub

    Private Sub lnklblhelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpLink.LinkClicked
        Call_Help()
    End Sub

    Private Sub lnklblraghav_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FenrovelLink.LinkClicked

        ' This opens the address with the system's default handler. The four outside-link handlers
        ' differ only in the address they pass.
        System.Diagnostics.Process.Start("http://www.lorvalix.example/raghava/")
    End Sub

    Private Sub lnklblbic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BicLink.LinkClicked
        System.Diagnostics.Process.Start("http://www.lorvalix.example/bic/")
    End Sub

    Private Sub lnklblcrdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DratevanLink.LinkClicked
        System.Diagnostics.Process.Start("http://dratevan.example/")
    End Sub

    Private Sub lnklblimtech_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblimtech.LinkClicked

        System.Diagnostics.Process.Start("http://www.lorvalix.example/")
    End Sub

    Private Sub lnklblfothom_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FooterHomeLink.LinkClicked
        Call_Home()
    End Sub
    ''' <summary>
    ''' Each page helper sets the caption, loads fixed HTML into wbcontact, shows it and hides
    ''' SubmitPanel. Call_Submit does the reverse.
    ''' </summary>
    Private Sub Call_Home()
        lblcontact.Text = "About this software "
        wbcontact.DocumentText = "<html><body bgcolor='#ECE9D8' style='color:Black;' ><div align='justify'> <b> This software can be used for generation of hypothetical/artificial genome and simulated short reads of hypothetical genome. This data (hypothetical genome and simulated short reads) is important for benchmarking of genome assembler.<br/> By this software, sequencing reads (Solexa type) can also be generated from that genome prepared.<br/>This software will generate, Illumina type single end or paired end reads. Error free reads are generated by this software, will be the same type as produced by Illumina's Solexa technology.<br/>This software requires some parameters which are necessary for the generation of Solexa type reads.Sequencing strategy adopted in this software is same as Solexa technology.<br/>The reads generated will be error free, as the reads are generated by the fragmentation of genome and doesn’t have vector contamination.<br/>Reads can be assembled into complete genome by these genome assemblers and then the assembled genome can be aligned to the reference genome (created by this software) with the help of BLAT(Kent,2002). </div> </body></html>"
        wbcontact.Visible = True
        SubmitPanel.Visible = False
    End Sub
    ''' <summary>
    ''' This is the only page helper that loads no HTML, so the hidden wbcontact keeps its last
    ''' document until another page helper runs.
    ''' </summary>
    Private Sub Call_Submit()
        lblcontact.Text = "Submission Page"
        wbcontact.Visible = False
        SubmitPanel.Visible = True
    End Sub
    ''' <summary>
    ''' This builds the contact page as a fixed HTML table and gives it the same background colour
    ''' as the other pages.
    ''' </summary>
    Private Sub Call_Contact()
        lblcontact.Text = "Contact"
        wbcontact.DocumentText = "<html><body bgcolor='' style='color:Black;background-color:#ECE9D8;'><center> <table cellpadding='0' cellspacing='0' style='text-align: left'><tr><td>                  Dr. Fenrovel,<br/>Head & Co-ordinator, <br />Bioinformatics Center,<br />Example Research Centre,<br />1 Example Street, Sampletown,<br /> PIN-000000<br /><br /><b>Phone:</b>+1-555-0100,<br />&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp; +1-555-0101<br />                <br /><b>Fax:</b>&nbsp;&nbsp;&nbsp;&nbsp; +1-555-0102,<br />&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp; +1-555-0103<br />                <br /><b>E-mail:</b>&nbsp;<a href='mailto:raghava@lorvalix.example'>raghava@lorvalix.example</a>,<br /> &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<a href='mailto:raghava.alt@mail.example'>raghava.alt@mail.example</a>,<br /> &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<a href='mailto:raghava.alt2@mail.example'>raghava.alt2@mail.example</a><br />                <br /> <b>Web:</b><a href=javascript:void(window.open('http://www.lorvalix.example/raghava'));> www.lorvalix.example/raghava</a> </td>        </tr>    </table>    </center> </body></html>"
        wbcontact.Visible = True
        SubmitPanel.Visible = False
    End Sub
    Private Sub Call_Team()
        lblcontact.Text = "Who Are We?"
        wbcontact.DocumentText = "<html><body bgcolor='' style='color:Black;background-color:#ECE9D8;'><center>  <table cellpadding='0' cellspacing='0' style='text-align:center'> <tr><td>  1- <b>Dr. Raghava</b><br />Scientist and Head<br />Bioinformatics Center<br />Example Research Centre<br />1 Example Street,Sampletown-000000<br /><a href='mailto:raghava@lorvalix.example'>raghava@lorvalix.example</a><br /><br />2- <b>Teldavo</b><br /> Junior Research Fellow<br />Bioinformatics Center<br />Example Research Centre<br />1 Example Street,Sampletown-000000<br /><a href='mailto:teldavo@lorvalix.example'>teldavo@lorvalix.example</a><br /><br /><br /> </tr></table></center></body></html>"
        wbcontact.Visible = True
        SubmitPanel.Visible = False
    End Sub
    ''' <summary>
    ''' This page shows one outbound link inside the embedded browser, rather than opening it
    ''' through Process.Start as the link labels do.
    ''' </summary>
    Private Sub Call_Supplementary()
        lblcontact.Text = "Supplimentary"
        wbcontact.DocumentText = "<html><body bgcolor='' style='color:Black;background-color:#ECE9D8;'><center>  <table cellpadding='0' cellspacing='0' style='text-align:center'><tr><td> <b>Online link of our GenomeABC server:-<br><br> <a href='http://dratevan.example/raghava/genomeabc/'>GenomeABC</a> </b>    </td> </tr></table></center></body></html>"
        wbcontact.Visible = True
        SubmitPanel.Visible = False
    End Sub
    ''' <summary>
    ''' The help text lists the rules Button1_Click enforces: the composition totals 100, coverage
    ''' is not zero, and read length ≤ insert length &lt; genome size. Keep it in step if those
    ''' checks change.
    ''' </summary>
    Private Sub Call_Help()
        lblcontact.Text = "Help"
        wbcontact.DocumentText = "<html><body bgcolor='' style='color:Black;background-color:#ECE9D8;'> <div align='justify'><table cellpadding='0' cellspacing='0' style='text-align:left'><tr><td> <b><center> Parameters required for the creation of random genome.</center><br/><br/>1.Size of genome: - Genome size should be given in form of nucleotides.<br/> Example: - If you wish to create a genome of 6Mb then you have to give the value 6000000 in the box provided.<br/><br/>2.Composition (%):- This is the content of all nucleotides i.e. percentage composition of A, T, G and C. Total of all four values should be 100 i.e. 100%.<br/> Example:-If you want to create a genome with a (75 %), G (5%), T (5%) and C (15%) then you should provide the values 75, 5, 5 and 15 in the corresponding boxes.<br/><br/><center>Parameters required for the generation of reads.</center><br/><br/>1. Coverage value: - This is the value of coverage of sequencing.<br/> Example: - If you want to sequence the genome at 40X coverage then provide the value 40 in the box. Coverage value should not be zero.<br/><br/>2. Insert length: - Insert length is the length of that randomly generated fragment from which the reads are generated. This type of fragments is generated in the Solexa technology. Insert  length should be less than the size of genome and greater than the read size.<br/>Example:-If you want insert length of 400 then provide value 400 in the corresponding box.<br/><br/>3. Read length: - Read length is length of reads that you have to generate. Read length should not be greater that insert length as the reads it are generated by the sequencing of one end of random fragments generated of that insert length. Reads can be single end or paired end.<br/>Example:-If you want to generate reads of 36 nucleotides, then give the value 36 in the corresponding box.<br/><center>Results</center>Results will be stored in files. You have to provide the location and name of result files.After completion of running, a success massage will appear.</b></td> </tr></table></body></html>"

        wbcontact.Visible = True
        SubmitPanel.Visible = False
    End Sub

    Private Sub lnklblfotcnt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FooterContactLink.LinkClicked
        Call_Contact()
    End Sub

    Private Sub lnklblfotsub_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FooterSubmitLink.LinkClicked
        ' The footer submit link and SubmitLink both go to Call_Submit.
        Call_Submit()
    End Sub

    Private Sub lnklblfottem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FooterTeamLink.LinkClicked
        Call_Team()
    End Sub

    Private Sub lnklblfotsmy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FooterSupplementaryLink.LinkClicked
        Call_Supplementary()
    End Sub

    Private Sub lnklblfothlp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FooterHelpLink.LinkClicked
        Call_Help()
    End Sub

    Private Sub lnklblsubmit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SubmitLink.LinkClicked
        Call_Submit()
    End Sub
End Class
