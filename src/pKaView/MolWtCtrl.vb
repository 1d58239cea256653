Namespace MolWtCtrl

    ''' <summary>
    ''' Checks a molecular formula and gives its molecular weight through the COM component
    ''' MolControl (coclass Molecule), created by its ProgId and called late-bound.
    ''' </summary>
    Public Class MolWtCtrl

        Private Molecule As Object = CreateObject("MolControl.Molecule")

        Public Property MolecularFormula() As String
            Get
                Return Molecule.MolecularFormula
            End Get
            Set(ByVal value As String)
                Molecule.MolecularFormula = value
            End Set
        End Property

        ''' <summary>
        ''' The weight as text; "0.1" when the component could not read the formula.
        ''' </summary>
        Public ReadOnly Property MolecularWeight() As String
            Get
                Return Molecule.MolecularWeight
            End Get
        End Property

        Public ReadOnly Property MFAmbiguity() As Boolean
            Get
                Return Molecule.AAMWAmbiguity
            End Get
        End Property

        Public ReadOnly Property AAInterpretationString() As String
            Get
                Return Molecule.AAInterpretation
            End Get
        End Property
    End Class
End Namespace
