<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartOpensTheTableBehindTheRegistrationDialog()
        Using T As New TableFixture
            ' The fixture's queued Close answered the registration dialog, so nothing is left
            ' queued.
            Assert.Equal(0, T.Unanswered)
            Assert.False(My.MySettings.Default.Registered)
            Assert.Equal("California Rummy Unregistered copy.", T.Table.Text)
            ' All 108 card controls and 12 meld labels sit on the table, and index 0 is skipped.
            Assert.Equal(108, Cds.Skip(1).Count(Function(C) C IsNot Nothing AndAlso C.Parent Is T.Table))
            Assert.Equal(12, MeldLbl.Skip(1).Count(Function(L) L IsNot Nothing AndAlso L.Parent Is T.Table))
            Assert.Contains("Welcome", T.Table.LblBots.Text)
        End Using
    End Sub

End Class
