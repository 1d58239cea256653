''' <summary>
''' Checks the save prompt raised by leaving edit mode, navigating or exiting with unsaved changes,
''' and what each answer does to the form and the file.
''' </summary>
Public Class SaveTests

    <Fact>
    Public Sub LeavingEditModeWithNothingChangedAsksNothing()
        Using Session As New Session()
            Session.Click(Session.Form.cmdEdit)
            Session.Click(Session.Form.cmdNavNext)
            ' Moving between records with nothing typed leaves no change to save.
            Session.Click(Session.Form.cmdEdit)
            Assert.Empty(Session.Messages)
            Assert.Equal("&Edit", Session.Form.cmdEdit.Text)
        End Using
    End Sub

    <Fact>
    Public Sub YesSavesNoDropsAndCancelKeepsTheChanges()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtCompoundName, "Vinegar acid")
            ' Cancel keeps edit mode and the typed name, and writes nothing.
            Session.Click(Form.cmdEdit, DialogResult.Cancel)
            Assert.Equal("Update: Save the changes to the database?", Assert.Single(Session.Messages))
            Assert.Equal("Exit &Edit", Form.cmdEdit.Text)
            Assert.Equal("Vinegar acid", Form.txtCompoundName.Text)
            Assert.Equal("Ethanoic acid", Session.Value("SELECT CompoundName FROM Name WHERE Name_ID = 1"))

            ' No leaves edit mode and shows the seeded name again, still writing nothing.
            Session.Click(Form.cmdEdit, DialogResult.No)
            Assert.Equal("&Edit", Form.cmdEdit.Text)
            Assert.Equal("Ethanoic acid", Form.txtCompoundName.Text)
            Assert.Equal("Ethanoic acid", Session.Value("SELECT CompoundName FROM Name WHERE Name_ID = 1"))

            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtCompoundName, "Vinegar acid")
            ' Yes on a move saves first and then moves to record 2.
            Session.Click(Form.cmdNavNext, DialogResult.Yes)
            Assert.Equal("2 of 3", Form.lblNavLocation.Text)
            Assert.Equal("Vinegar acid", Session.Value("SELECT CompoundName FROM Name WHERE Name_ID = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub AWeightThatIsNoNumberHoldsTheRecordInEditMode()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtMoleWeight, "heavy")
            ' A weight that is not a number makes the move fail with one error box and keeps
            ' record 1 in edit mode.
            Session.Click(Form.cmdNavNext)
            Assert.Equal("Error Molecualr Weight Value: The molecular weight value must be a numeric value.", Assert.Single(Session.Messages))
            Assert.Equal("1 of 3", Form.lblNavLocation.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitOffersToSaveInEditModeAndStaysOnCancel()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtCompoundName, "Vinegar acid")
            ' Cancel on the save prompt stops the exit, so the form stays open and shown.
            Session.Click(Form.mnsFileExit, DialogResult.Cancel)
            Assert.False(Form.IsDisposed)
            Assert.True(Form.Visible)

            ' Yes saves before closing, and the name reaches the file even though the form is
            ' disposed.
            Session.Click(Form.cmdExit, DialogResult.Yes)
            Assert.True(Form.IsDisposed)
            Assert.Equal("Vinegar acid", Session.Value("SELECT CompoundName FROM Name WHERE Name_ID = 1"))
        End Using
    End Sub
End Class
