Imports System.IO

Public Class MenuTests

    <Fact>
    Public Sub CopyAndPasteTextBetweenBoxesAndAPictureOnlyIntoAStructure()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            ' Copy and Paste act on whichever box has the focus, so the focus is set before each
            ' menu click.
            Form.txtCompoundName.Focus()
            Session.Click(Form.mnsEditCopy)
            Form.txtFindName.Focus()
            Session.Click(Form.mnsEditPaste)
            Assert.Equal("Ethanoic acid", Form.txtFindName.Text)

            Session.Click(Form.cmdEdit)
            Form.picStructure.Focus()
            ' Pasting into a structure box needs picture data; with text on the clipboard it opens
            ' one box, which is answered OK.
            Session.Click(Form.mnsEditPaste, DialogResult.OK)
            Assert.Equal("pKaView: No picture data found in clipboard!", Assert.Single(Session.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteEmptiesTheFocusedStructure()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            Session.Click(Form.cmdEdit)
            ' OnKeyDown is protected, so reflection calls it on the form to deliver a Delete key
            ' press while the chosen control has the focus.
            Dim PressDelete As Action = Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(Form, New Object() {New KeyEventArgs(Keys.Delete)})
            Form.picStructure.Focus()
            PressDelete()
            Assert.Null(Form.picStructure.Image)
            Session.Click(Form.cmdUpdate)
            ' After Update, compound 1's structure column is NULL rather than an empty picture.
            Assert.True(IsDBNull(Session.Value("SELECT StructureCompound FROM Name WHERE Name_ID = 1")))

            ' Delete also works on a new record that has no picture yet.
            Session.Click(Form.cmdAdd)
            Form.picStructure.Focus()
            PressDelete()
            Assert.Null(Form.picStructure.Image)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchBetweenUserAndDeveloper()
        Using Session As New Session()
            Dim Form As DataControl = Session.Form
            ' The menu item toggles: its text names the other mode, and the title gains the
            ' matching developer string.
            Session.Click(Form.mnsFileSwitchToUser)
            Assert.Equal("Switch to Developer", Form.mnsFileSwitchToUser.Text)
            Assert.Equal("pKaView " & DataControl.DeveloperStringUser, Form.Text)
            Session.Click(Form.mnsFileSwitchToUser)
            Assert.Equal("Switch to User", Form.mnsFileSwitchToUser.Text)
            Assert.Equal("pKaView " & DataControl.DeveloperStringDeveloper, Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndHelpHasItsFile()
        Using Session As New Session()
            Session.Click(Session.Form.mnsHelpAboutPKaView, DialogResult.OK)
            Assert.StartsWith("About ", Assert.Single(Session.Messages))
            ' The About box is answered OK; its splash screen's program label names the version.
            Assert.Contains("version", Session.Form.SplashScreenClass.lblProgram.Text)
            Session.Click(Session.Form.mnsHelpPKaViewHelpIndex)
            ' The help index needs the help file beside the test binaries.
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pKaView.chm")))
        End Using
    End Sub
End Class
