''' <summary>
''' Types formulas into the formula box in edit mode and clicks OK, checking the weight the form
''' computes and the message boxes it opens.
''' </summary>
Public Class FormulaTests

    ''' <summary>
    ''' Any box that OK opens is answered with OK, so an error box cannot block the test.
    ''' </summary>
    Private Shared Sub Check(ByVal Session As Session, ByVal Formula As String)
        Session.Type(Session.Form.txtMolFormula, Formula)
        Session.Click(Session.Form.cmdOK, DialogResult.OK)
    End Sub

    <Fact>
    Public Sub OKPutsTheFormulaAndItsWeightInTheBoxes()
        Using Session As New Session()
            Session.Click(Session.Form.cmdEdit)
            Check(Session, "C6H12O6")
            Assert.Equal("C6H12O6", Session.Form.txtMolFormula.Text)
            ' C6H12O6 weighs 180.16.
            Assert.Equal("180.16", Session.Form.txtMoleWeight.Text)
            Assert.Empty(Session.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AnAmbiguousFormulaIsWeighedAndItsAmbiguityNamed()
        Using Session As New Session()
            Session.Click(Session.Form.cmdEdit)
            Check(Session, "CH3COOH")
            Assert.Equal("60.05", Session.Form.txtMoleWeight.Text)
            Dim Message As String = Assert.Single(Session.Messages)
            Assert.StartsWith("Ciara: The molecular formula contains the following ambiguities:", Message)
            ' The colon search starts past the caption separator, so "CO" must appear in the
            ' listed ambiguities rather than in the opening text.
            Assert.Contains("CO", Message.Substring(Message.IndexOf(":"c, 7)))
        End Using
    End Sub

    <Fact>
    Public Sub AFormulaWithErrorsOrNoneChangesNothing()
        Using Session As New Session()
            Session.Click(Session.Form.cmdEdit)
            Check(Session, "Xx2")
            ' A bad formula stays in the box, and the weight keeps compound 1's seeded 60.05.
            Assert.Equal("pKaView: The molecular formula has errors.", Assert.Single(Session.Messages))
            Assert.Equal("Xx2", Session.Form.txtMolFormula.Text)
            Assert.Equal("60.05", Session.Form.txtMoleWeight.Text)

            Check(Session, "")
            ' An empty formula adds no second message and changes nothing.
            Assert.Single(Session.Messages)
            Assert.Equal("60.05", Session.Form.txtMoleWeight.Text)
        End Using
    End Sub
End Class
