''' <summary>
''' Exercises edit mode, covering saving, adding, deleting, cancelling and restoring compounds and
''' pKa values, then reads the database file through Session to see what reached it. Edit mode is
''' entered with cmdEdit before each change. Some tests rename the pKa table with raw SQL to make
''' the form's database work fail, then check that the display still follows the record it moved to.
''' </summary>
Public Class EditTests

    <Fact>
    Public Sub EditAndUpdateSavesTheCompoundAndItsPKaValues()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Assert.Equal("Exit &Edit", Form.cmdEdit.Text)
            Assert.True(Form.cmdUpdate.Visible)
            Session.Type(Form.txtCompoundName, "Vinegar acid")
            Session.Type(Form.txt_pKaValue, "4.75")
            Session.Type(Form.txtMoleWeight, "60.1")
            Session.Click(Form.cmdUpdate)

            Assert.Empty(Session.Messages)
            ' Session.Value reads the file directly, so these checks see only what Update wrote,
            ' not the form's unsaved rows.
            Assert.Equal("Vinegar acid", Session.Value("SELECT CompoundName FROM Name WHERE Name_ID = 1"))
            Assert.Equal(60.1, Session.Value("SELECT MoleWeight FROM Name WHERE Name_ID = 1"))
            ' Editing a compound seeded with supplier code 0 stores code 2, which the form shows
            ' as "pKaView, edited by user", as it does for compound 3.
            Assert.Equal(2L, Session.Value("SELECT ValueSuppliedBy FROM Name WHERE Name_ID = 1"))
            Assert.Equal("4.75", Session.Value("SELECT pKa_Value FROM pKa WHERE pKa_ID = 1"))
            Assert.Equal("pKaView, edited by user", Form.txtValueSuppliedBy.Text)

            ' Leaving edit mode after a successful update opens no save prompt.
            Session.Click(Form.cmdEdit)
            Assert.Equal("&Edit", Form.cmdEdit.Text)
            Assert.Empty(Session.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AddAndUpdateSavesANewCompoundSuppliedByTheUser()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Click(Form.cmdAdd)
            ' The three seeded compounds make the new one the fourth, so it is read back below as
            ' Name_ID 4.
            Assert.Equal("4 of 4", Form.lblNavLocation.Text)
            Session.Type(Form.txtCompoundAlphaName, "water")
            Session.Type(Form.txtCompoundName, "Oxidane")
            Session.Type(Form.txtMolFormula, "H2O")
            Session.Click(Form.cmdOK)
            ' OK weighs H2O and fills the weight box, so the weight need not be typed.
            Assert.Equal("18.02", Form.txtMoleWeight.Text)
            Session.Click(Form.cmdUpdate)

            Dim Saved As DataTable = Session.Query("SELECT CompoundName, MolFormula, MoleWeight, ValueSuppliedBy FROM Name WHERE Name_ID = 4")
            Assert.Equal(1, Saved.Rows.Count)
            Assert.Equal("Oxidane", Saved.Rows(0)("CompoundName"))
            Assert.Equal(18.02, Saved.Rows(0)("MoleWeight"))
            ' A compound added by hand gets supplier code 1, shown as "user".
            Assert.Equal(1L, Saved.Rows(0)("ValueSuppliedBy"))
            Assert.Equal("user", Form.txtValueSuppliedBy.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheCompoundAndItsPKaValuesOnYesOnly()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Click(Form.cmdNavNext)
            ' No keeps compound 2; Click's default answer, Yes, would delete it.
            Session.Click(Form.cmdDelete, DialogResult.No)
            Assert.Equal(1L, Session.Value("SELECT COUNT(*) FROM Name WHERE Name_ID = 2"))

            Session.Click(Form.cmdDelete, DialogResult.Yes)
            Assert.Equal(0L, Session.Value("SELECT COUNT(*) FROM Name WHERE Name_ID = 2"))
            ' Compound 2's pKa rows go with it while compound 1's row stays.
            Assert.Equal(0L, Session.Value("SELECT COUNT(*) FROM pKa WHERE Name_ID = 2"))
            Assert.Equal(1L, Session.Value("SELECT COUNT(*) FROM pKa WHERE Name_ID = 1"))
            ' The position digit depends on where the form lands after deleting, so only the total
            ' of 2 is checked.
            Assert.Equal(" of 2", Form.lblNavLocation.Text.Substring(1))
        End Using
    End Sub

    <Fact>
    Public Sub AfterAFailedDeleteTheNextCompoundShowsItsOwnStructures()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            ' Renaming the table makes the delete's database work fail while the Name rows stay
            ' readable.
            Session.Execute("ALTER TABLE pKa RENAME TO pKa_gone")
            Session.Click(Form.cmdEdit)
            Session.Click(Form.cmdNavNext)
            Session.Click(Form.cmdDelete, DialogResult.Yes)
            ' Messages(1) is checked because the delete confirmation box comes first.
            Assert.StartsWith("Update Error: ", Session.Messages(1))
            Assert.Equal("phenol", Form.txtCompoundAlphaName.Text)
            ' Phenol is seeded with neither picture, so an image here would be left over from
            ' benzoic acid.
            Assert.Null(Form.picAcidStructure.Image)
        End Using
    End Sub

    <Fact>
    Public Sub CancelAndCancelAllDropTheChanges()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtCompoundName, "Changed")
            Session.Click(Form.cmdCancel)
            ' cmdCancel reverts the current record's unsaved text.
            Assert.Equal("Ethanoic acid", Form.txtCompoundName.Text)

            Session.Click(Form.cmdLast)
            Session.Click(Form.cmdAdd_pKaValue)
            Session.Type(Form.txt_pKaValue, "9.95")
            Session.Click(Form.cmdUpdate)
            ' cmdAdd after a saved pKa value makes a fourth record. Cancelling must remove it and
            ' return to compound 3 with the saved value still listed.
            Session.Click(Form.cmdAdd)
            Assert.Equal("4 of 4", Form.lblNavLocation.Text)
            Session.Click(Form.cmdCancel)
            Assert.Equal("3 of 3", Form.lblNavLocation.Text)
            Assert.Equal("9.95", Form.lst_pKa.Text)
            Assert.Equal("phenol", Form.cboName.Text)

            Session.Click(Form.cmdNavFirst)
            Session.Type(Form.txtCompoundName, "Changed")
            Session.Type(Form.txt_pKaValue, "1.1")
            ' Cancel All drops both the name and the pKa change, leaving no pending changes in the
            ' dataset.
            Session.Click(Form.cmdCancelAll)
            Assert.Equal("Ethanoic acid", Form.txtCompoundName.Text)
            Assert.Equal("4.76", Form.txt_pKaValue.Text)
            Assert.False(Form.objds_pKa.HasChanges())
            Assert.Empty(Session.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AddAndDeletePKaValuesThenUpdate()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Click(Form.cmdAdd_pKaValue)
            Session.Type(Form.txt_pKaValue, "11.2")
            Session.Type(Form.txtSolvent, "water")
            Session.Click(Form.cmdUpdate)
            Dim Added As DataTable = Session.Query("SELECT pKa_ID, pKa_No FROM pKa WHERE Name_ID = 1 AND pKa_Value = '11.2'")
            Assert.Equal(1, Added.Rows.Count)
            ' Compound 1 already has pKa_No 1, so the added value is numbered 2. The three seeded
            ' rows make its pKa_ID 4.
            Assert.Equal(2L, Added.Rows(0)("pKa_No"))
            Assert.Equal(4L, Added.Rows(0)("pKa_ID"))

            Session.Click(Form.cmdNavNext)
            Session.Click(Form.cmdDelete_pKavalue)
            Session.Click(Form.cmdUpdate)
            ' Compound 2's seeded pKa rows are IDs 2 and 3; the deleted row is ID 3 and the other
            ' is kept.
            Assert.Equal(0L, Session.Value("SELECT COUNT(*) FROM pKa WHERE pKa_ID = 3"))
            Assert.Equal(1L, Session.Value("SELECT COUNT(*) FROM pKa WHERE pKa_ID = 2"))
        End Using
    End Sub

    <Fact>
    Public Sub RestoreReplacesUnsavedChangesWithTheSavedCompound()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtCompoundName, "Changed")
            Session.Type(Form.txtMoleWeight, "1")
            Session.Type(Form.txt_pKaValue, "1.1")
            ' Restore brings back the seeded values in the name, weight and pKa boxes.
            Session.Click(Form.cmdRestore)
            Assert.Equal("Ethanoic acid", Form.txtCompoundName.Text)
            Assert.Equal("60.05", Form.txtMoleWeight.Text)
            Assert.Equal("4.76", Form.txt_pKaValue.Text)

            ' Updating straight after Restore writes back the seeded values with no message and
            ' leaves one pKa row listed.
            Session.Click(Form.cmdUpdate)
            Assert.Empty(Session.Messages)
            Assert.Equal("Ethanoic acid", Session.Value("SELECT CompoundName FROM Name WHERE Name_ID = 1"))
            Assert.Equal("4.76", Session.Value("SELECT pKa_Value FROM pKa WHERE pKa_ID = 1"))
            Assert.Equal(1, Form.lst_pKa.Items.Count)
            ' A later edit still reaches pKa_ID 1, so Restore left the row tied to the database.
            Session.Type(Form.txt_pKaValue, "4.75")
            Session.Click(Form.cmdUpdate)
            Assert.Empty(Session.Messages)
            Assert.Equal("4.75", Session.Value("SELECT pKa_Value FROM pKa WHERE pKa_ID = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub AfterRestoreTheNextCompoundShowsItsOwnWeight()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txt_pKaValue, "1.1")
            Session.Click(Form.cmdRestore)
            ' The delete moves to compound 2, which must show its own weight and supplier rather
            ' than values carried over from Restore on compound 1.
            Session.Click(Form.cmdDelete, DialogResult.Yes)
            Assert.Equal("Benzenecarboxylic acid", Form.txtCompoundName.Text)
            Assert.Equal("122.12", Form.txtMoleWeight.Text)
            Assert.Equal("user", Form.txtValueSuppliedBy.Text)

            Session.Click(Form.cmdUpdate)
            ' Updating there leaves compound 2's stored weight at its seeded 122.12.
            Assert.Equal(122.12, Session.Value("SELECT MoleWeight FROM Name WHERE Name_ID = 2"))
        End Using
    End Sub
End Class
