''' <summary>
''' Checks the About, help and registration dialogs and the embedded resources against a live Table
''' that each test builds through TableFixture and disposes at the end of its Using block. Dialogs
''' are driven by clicking their buttons and pumping messages with Application.DoEvents, then looked
''' up again in Application.OpenForms to see whether they are still open.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub AboutShowsTitleAndVersionAndClosesWithOK()
        Using T As New TableFixture
            T.Table.AboutToolStripMenuItem.PerformClick()
            Application.DoEvents()
            ' Single fails if no About window is open or if more than one is, so the DoEvents call
            ' above must let it finish showing first.
            Dim About As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1)().Single()
            Assert.Equal("California Rummy - Version 1.0.0.0", About.LblTitle.Text)
            About.OKButton.PerformClick()
            Application.DoEvents()
            Assert.Empty(Application.OpenForms.OfType(Of AboutBox1)())
        End Using
    End Sub

    <Fact>
    Public Sub F1ShowsTheRulesResource()
        Using T As New TableFixture
            Dim Rules As String = Nothing
            ' The timer can only fire while a message loop runs inside the call below. The test
            ' therefore relies on the help window being shown as a modal dialog that a tick reads
            ' and then closes, so that the call returns.
            Dim Reader As New Timer With {.Interval = 50}
            AddHandler Reader.Tick, Sub()
                                        Dim Shown As Help = Application.OpenForms.OfType(Of Help)().FirstOrDefault()
                                        If Shown Is Nothing Then Return
                                        Rules = Shown.TxtRules.Text
                                        Assert.True(Shown.TxtRules.ReadOnly)
                                        Shown.CmdClose.PerformClick()
                                    End Sub
            Reader.Start()
            ' &H100 is the Windows key-down message, so this goes through the same key handling as
            ' a real F1 press.
            T.Run("ProcessCmdKey", New Message With {.Msg = &H100}, Keys.F1)
            Reader.Stop()
            Assert.Equal(My.Resources.WkeRulesShanghai, Rules)
            Assert.Contains("Round 7: 3 runs of 4.", Rules)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationDialogLeavesTheCopyUnregisteredHoweverClosed()
        Using T As New TableFixture
            Dim Dialog As New Register
            Dialog.Show()
            ' The dialog is closed once by its button and once by Close, and neither way may mark
            ' the copy as registered or change the window title.
            Dialog.CmdClose.PerformClick()
            Dialog = New Register
            Dialog.Show()
            Dialog.Close()
            Assert.False(My.MySettings.Default.Registered)
            Assert.Equal("California Rummy Unregistered copy.", T.Table.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ResourcesLoadAndTheJokerFrameShowsItsSuitButtons()
        Using T As New TableFixture
            Assert.NotNull(My.Resources.Back1)
            Assert.NotNull(My.Resources.SA)
            Assert.NotNull(My.Resources.JR)
            Assert.True(My.Resources.win.Length > 0)
            Assert.NotEmpty(My.Resources.WkeRulesShanghai)
            For Each Suit As RadioButton In {T.Table.RBDiamonds, T.Table.RBClubs, T.Table.RBHearts, T.Table.RBSpades}
                Assert.NotNull(Suit.Image)
            Next
            Assert.NotNull(T.Table.Icon)
        End Using
    End Sub

End Class
