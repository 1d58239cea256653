''' <summary>
''' The rows of ds_pKa as last saved to the database; Restore reads the saved Name_ID from here.
''' </summary>
Public Class dsSaved
    Inherits ds_pKa

    Public Sub New()
        DataSetName = "dsSaved"
    End Sub
End Class
