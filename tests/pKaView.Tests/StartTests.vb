Public Class StartTests

    <Fact>
    Public Sub StartShowsTheFirstCompound()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Assert.Equal("pKaView", Form.Text)
            Assert.Equal("1 of 3", Form.lblNavLocation.Text)
            Assert.Equal("acetic acid", Form.txtCompoundAlphaName.Text)
            Assert.Equal("60.05", Form.txtMoleWeight.Text)
            Assert.Equal("pKaView", Form.txtValueSuppliedBy.Text)
            Assert.Equal("4.76", Form.txt_pKaValue.Text)
            Assert.Equal(1, Form.lst_pKa.Items.Count)
            Assert.NotNull(Form.picStructure.Image)
            Assert.True(Form.opFindName.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub StartOnAnEmptyDatabaseShowsNoRecords()
        Using Session As New Session(Seeded:=False)
            Assert.Equal("No Records", Session.Form.lblNavLocation.Text)
            Assert.Equal("", Session.Form.txtMoleWeight.Text)
            Assert.Equal(0, Session.Query("SELECT * FROM Name").Rows.Count)
        End Using
    End Sub
End Class
