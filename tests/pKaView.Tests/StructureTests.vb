Imports System.IO

Public Class StructureTests

    <Fact>
    Public Sub WriteStructureBytesToAFileOnlyWhereThereIsAStructure()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Dim Written As String = Path.Combine(Session.Folder, "structure.png")
            ' The button is made visible because PerformClick does nothing on a control that
            ' cannot be selected.
            Form.cmdWriteToFile.Visible = True
            ' Answering OK clicks the dialog's accept button, so the dialog saves to the file name
            ' set here.
            Form.sfdSaveFile.FileName = Written
            Session.Click(Form.cmdWriteToFile, DialogResult.OK)
            ' The written file holds exactly the stored bytes of compound 1's structure.
            Assert.Equal(Session.Value("SELECT StructureCompound FROM Name WHERE Name_ID = 1"), File.ReadAllBytes(Written))

            Session.Click(Form.cmdNavNext)
            Session.Click(Form.cmdWriteToFile, DialogResult.OK)
            ' Compound 2 shows no compound structure, so only the save dialog appears and no error
            ' follows.
            Assert.Equal("Save As: ", Assert.Single(Session.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub StructureButtonsOnAnEmptyDatabaseDoNothing()
        Using Session As New Session(Seeded:=False)
            Dim Form As DataControl = Session.Form
            Form.cmdCompoundStructure.Visible = True
            Form.cmdWriteToFile.Visible = True
            Session.Click(Form.cmdCompoundStructure)
            ' With no records, the structure buttons open no dialog and show no picture.
            Session.Click(Form.cmdWriteToFile, DialogResult.OK)
            Assert.Null(Form.picStructure.Image)
            Assert.Empty(Session.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ReadingAFileThatIsNoPictureSaysSo()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Dim Empty As String = Path.Combine(Session.Folder, "empty.skc")
            File.WriteAllBytes(Empty, New Byte() {})
            Form.cmdReadFile.Visible = True
            Form.ofdOpenFile.FileName = Empty
            Session.Click(Form.cmdReadFile, DialogResult.OK)
            ' An empty file brings up the Open dialog and then exactly one more box.
            Assert.Equal(2, Session.Messages.Count)
            Assert.Equal("Open: ", Session.Messages(0))
        End Using
    End Sub
End Class
