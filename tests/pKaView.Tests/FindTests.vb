''' <summary>
''' Runs the find box by name and by formula, checking the match-count label, the match list and the
''' record moved to. One test breaks the database to follow the error path.
''' </summary>
Public Class FindTests

    <Fact>
    Public Sub FindByNameOrFormulaListsTheMatchesAndMovesToThem()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Form.txtFindName.Text = "acid"
            Session.Click(Form.cmdFilter)
            ' "acid" matches acetic and benzoic acid but neither of phenol's names.
            Assert.Equal("Find List: 2 items found.", Form.lblFindList.Text)
            Assert.Equal(2, Form.cboFind.Items.Count)

            ' Picking a match moves to it; the second match is benzoic acid, which is record 2.
            Form.cboFind.SelectedIndex = 1
            Assert.Equal("benzoic acid", Form.txtCompoundAlphaName.Text)
            Assert.Equal("2 of 3", Form.lblNavLocation.Text)

            Form.opFindMolFormula.Checked = True
            Form.txtFindMolFormula.Text = "C6H6O"
            Session.Click(Form.cmdFilter)
            ' Only phenol's formula matches, and the single match is shown at once.
            Assert.Equal("Find List: 1 item found.", Form.lblFindList.Text)
            Assert.Equal("phenol", Form.txtCompoundAlphaName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FindWithoutAMatchSaysSo()
        Using Session As New Session()
            Session.Form.txtFindName.Text = "nothing like it"
            Session.Click(Session.Form.cmdFilter)
            Assert.Equal("Find List: no items found.", Session.Form.lblFindList.Text)
            ' With no match the form stays on record 1.
            Assert.Equal("1 of 3", Session.Form.lblNavLocation.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FindOnAFailingDatabaseShowsTheErrorAndKeepsTheLastList()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Form.txtFindName.Text = "acid"
            Session.Click(Form.cmdFilter)
            Session.Execute("ALTER TABLE pKa RENAME TO pKa_gone")
            ' The second find fails with one SQLite error box, answered OK. The label keeps the
            ' earlier count and the grids still open.
            Session.Click(Form.cmdFilter, DialogResult.OK)
            Assert.StartsWith("pKaView: SQLite error", Assert.Single(Session.Messages))
            Assert.Equal("Find List: 2 items found.", Form.lblFindList.Text)
            Session.Click(Form.cmdShowGrids)
            Assert.True(Form.grdFilter.Visible)
        End Using
    End Sub
End Class
