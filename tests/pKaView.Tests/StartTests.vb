''' <summary>
''' Checks what the form shows right after loading, both on the seeded database and on an empty one,
''' where a first compound and pKa value are then entered.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheFirstCompound()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Assert.Equal("pKaView", Form.Text)
            Assert.Equal("1 of 3", Form.lblNavLocation.Text)
            Assert.Equal("acetic acid", Form.txtCompoundAlphaName.Text)
            Assert.Equal("60.05", Form.txtMoleWeight.Text)
            ' Supplier code 0 is shown as "pKaView".
            Assert.Equal("pKaView", Form.txtValueSuppliedBy.Text)
            Assert.Equal("4.76", Form.txt_pKaValue.Text)
            Assert.Equal(1, Form.lst_pKa.Items.Count)
            Assert.NotNull(Form.picStructure.Image)
            ' Find by name is the default choice.
            Assert.True(Form.opFindName.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub StartOnAnEmptyDatabaseShowsNoRecordsAndTakesAFirstCompound()
        Using Session As New Session(Seeded:=False)
            Dim Form As DataControl = Session.Form
            Assert.Equal("No Records", Form.lblNavLocation.Text)
            Assert.Equal("", Form.txtMoleWeight.Text)

            ' Follows the whole path of entering a first compound: edit, add, weigh the formula
            ' with OK, update, then add and update a pKa value.
            Session.Click(Form.cmdEdit)
            Session.Type(Form.txtMoleWeight, "0")
            Session.Click(Form.cmdAdd)
            Session.Type(Form.txtCompoundAlphaName, "water")
            Session.Type(Form.txtMolFormula, "H2O")
            Session.Click(Form.cmdOK)
            Session.Click(Form.cmdUpdate)
            Session.Click(Form.cmdAdd_pKaValue)
            Session.Type(Form.txt_pKaValue, "15.7")
            Session.Click(Form.cmdUpdate)

            Assert.Equal("1 of 1", Form.lblNavLocation.Text)
            Assert.Empty(Session.Messages)
            Dim Saved As DataRow = Session.Query("SELECT Name.Name_ID, CompoundAlphaName, MoleWeight, pKa_ID, pKa_No, pKa_Value FROM Name JOIN pKa ON pKa.Name_ID = Name.Name_ID").Rows(0)
            ' Every ID and pKa number starts at 1, and 18.02 is the weight OK computed for H2O.
            Assert.Equal("1|water|18.02|1|1|15.7", String.Join("|", Saved.ItemArray))
        End Using
    End Sub
End Class
