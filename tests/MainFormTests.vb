''' <summary>
''' Starts the application through its own MyApplication, as launching the program does, and checks
''' the opening form's layout from a single timer tick once the message loop is running. Figures
''' turns percentages into pixels with the same CInt arithmetic as LayoutHelper, so an expected
''' rectangle matches the laid-out one exactly. A failure inside the tick is stored rather than
''' thrown; closing the form ends Run, and the stored exception is rethrown on the test's thread so
''' the test framework reports it.
''' </summary>
Public Class MainFormTests
    Private ReadOnly area As Rectangle = Screen.PrimaryScreen.WorkingArea

    ''' <summary>The bounds that LayoutHelper's figures, percentages of the working area, give.</summary>
    Private Function Figures(w As Double, h As Double, x As Double, y As Double) As Rectangle
        ' CInt rounds half to even: 1366 × 83 / 100 = 1133.78 gives 1134.
        Return New Rectangle(CInt(area.Width * x / 100), CInt(area.Height * y / 100), CInt(area.Width * w / 100), CInt(area.Height * h / 100))
    End Function

    <Fact>
    Public Sub ProgramOpensTheFormLaidOutOnTheAboutPage()
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Stopping first makes the checks run only once.
                timer.Stop()
                Dim form = CType(Application.OpenForms(0), MainForm)
                Try
                    Assert.Equal(Figures(100, 96, 0, 0), form.Bounds)
                    Assert.Equal(Figures(100, 18, 0, 0), form.HeaderPanel.Bounds)
                    Assert.Equal(Figures(83, 5, 16, 22), form.wbtit.Bounds)
                    Assert.Equal(Figures(80, 78, 16, 28), form.tlpcontact.Bounds)
                    Assert.Equal(Figures(100, 5, 0, 86), form.FooterPanel.Bounds)
                    ' tlpcontact's rows place lblcontact and pnlmain, and cut pnlmain to its row.
                    Assert.Equal(Figures(79, 4, 1, 1).Size, form.lblcontact.Size)
                    ' Only the width is compared, since the table row cuts pnlmain's height.
                    Assert.Equal(Figures(79, 72, 0, 0).Width, form.pnlmain.Width)
                    Assert.Equal(Figures(79, 72, 0, 0), form.wbcontact.Bounds)
                    Assert.Equal(Figures(70, 60, 5, 5), form.SubmitPanel.Bounds)
                    For Each group In {form.gbintlnk, form.ExternalLinksGroup}
                        Dim top = group.DisplayRectangle.Top
                        For Each link As Control In group.Controls
                            ' Each link must sit inside its group, below the caption or the link
                            ' before it.
                            Assert.True(link.Top >= top AndAlso link.Bottom <= group.Height AndAlso link.Left >= 0 AndAlso link.Right <= group.Width, link.Name)
                            ' No smaller than its preferred size, so the link's text is not
                            ' clipped.
                            Assert.True(link.Width >= link.PreferredSize.Width AndAlso link.Height >= link.PreferredSize.Height, link.Name)
                            top = link.Bottom
                        Next
                    Next
                    ' The panel is shown only for the containment checks, then hidden again to
                    ' restore the About page checked next.
                    form.SubmitPanel.Show()
                    For Each input As Control In {form.TextBox16, form.TextBox14, form.TextBox13, form.TextBox12, form.TextBox11, form.GroupBox1, form.GroupBox2,
                                                  form.TextBox7, form.TextBox8, form.TextBox9, form.TextBox6, form.Button2, form.TextBox10, form.Button3, form.Button1}
                        Assert.True(New Rectangle(Point.Empty, form.SubmitPanel.Size).Contains(input.Bounds), input.Name)
                    Next
                    form.SubmitPanel.Hide()
                    Assert.Equal("About this software", form.lblcontact.Text)
                    Assert.True(form.wbcontact.Visible AndAlso Not form.SubmitPanel.Visible)
                Catch ex As Exception
                    failure = ex
                End Try
                form.Close()
            End Sub
        timer.Start()
        Call New Global.final_touch.My.MyApplication().Run(New String() {})
        If failure IsNot Nothing Then Throw failure
    End Sub
End Class
