''' <summary>
''' Drives the form's navigation controls through the three compounds that Session seeds and checks
''' which record each click shows, then toggles the data grids. Each test builds its own Session, so
''' the form always starts on compound 1 of 3.
''' </summary>
Public Class BrowseTests

    <Fact>
    Public Sub ButtonsMenusAndTheNameListMoveThroughTheCompounds()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdNavNext)
            ' Compound 2 is seeded with supplier code 1, shown as "user". It has two pKa rows, of
            ' which "4.20" is displayed, and a picture only in the acid-structure column.
            Assert.Equal("2 of 3", Form.lblNavLocation.Text)
            Assert.Equal("benzoic acid", Form.txtCompoundAlphaName.Text)
            Assert.Equal("122.12", Form.txtMoleWeight.Text)
            Assert.Equal("user", Form.txtValueSuppliedBy.Text)
            Assert.Equal(2, Form.lst_pKa.Items.Count)
            Assert.Equal("4.20", Form.txt_pKaValue.Text)
            Assert.Null(Form.picStructure.Image)
            Assert.NotNull(Form.picAcidStructure.Image)

            Session.Click(Form.cmdLast)
            Assert.Equal("3 of 3", Form.lblNavLocation.Text)
            ' Compound 3 is seeded with code 2 and no pKa rows, so the list is empty and the value
            ' box is cleared rather than left at "4.20".
            Assert.Equal("pKaView, edited by user", Form.txtValueSuppliedBy.Text)
            Assert.Equal(0, Form.lst_pKa.Items.Count)
            Assert.Equal("", Form.txt_pKaValue.Text)

            ' Accelerator buttons and menu items are checked as well as the plain navigation
            ' buttons.
            Session.Click(Form.cmdNavPreviousAccelerator)
            Assert.Equal("2 of 3", Form.lblNavLocation.Text)
            Session.Click(Form.mnsRepositionMoveFirst)
            Assert.Equal("1 of 3", Form.lblNavLocation.Text)
            Session.Click(Form.cmdNavAccMoveLast)
            Assert.Equal("3 of 3", Form.lblNavLocation.Text)
            Session.Click(Form.cmdNavPrev)
            Assert.Equal("2 of 3", Form.lblNavLocation.Text)

            ' Setting the name list's index moves the record just as a button does.
            Form.cboName.SelectedIndex = 0
            Assert.Equal("1 of 3", Form.lblNavLocation.Text)
            Assert.Equal("Ethanoic acid", Form.txtCompoundName.Text)
            Assert.Equal("4.76", Form.txt_pKaValue.Text)
            Assert.NotNull(Form.picStructure.Image)
        End Using
    End Sub

    <Fact>
    Public Sub ShowAndHideTheGrids()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdShowGrids)
            Assert.Equal("&Hide pKa and Find Data Grids", Form.cmdShowGrids.Text)
            Assert.True(Form.grdFilter.Visible)
            ' The pKa grid sits higher while the find grid shows and moves back down when it is
            ' hidden.
            Assert.Equal(630, Form.grdpKa.Top)
            Session.Click(Form.cmdShowGrids)
            Assert.Equal("&Show pKa and Find Data Grids", Form.cmdShowGrids.Text)
            Assert.False(Form.grdFilter.Visible)
            Assert.Equal(800, Form.grdpKa.Top)
        End Using
    End Sub
End Class
