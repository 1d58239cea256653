' Stand-in for the MolControl component (coclass Molecule, ProgId MolControl.Molecule), a compiled
' ActiveX that is not in this repository. Only the members pKaView calls: it reads a molecular
' formula and gives its weight from standard atomic weights. Compiled into pKaView only off
' Windows, where CreateObject finds it by its ProgId.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Namespace Global.MolControl

    <ProgId("MolControl.Molecule")> _
    Friend Class Molecule

        Private Shared ReadOnly AtomicWeights As New Dictionary(Of String, Double)
        ' The element symbols that, written in capitals, are also two one-letter atoms.
        Private Shared ReadOnly AmbiguousPairs() As String = _
            "Bk Bi Cd Cf Cs Co Cu Dy Hf Ho Nd Np Ni Nb No Os Pd Pt Pu Po Pb Sc Si Sn Sb Tc Tb Th Ti Yb In".Split(" "c)

        Private Formula As String = ""
        Private Weight As Double = 0.1
        Private Ambiguity As Boolean
        Private Interpretation As String = ""

        Shared Sub New()
            Dim Table() As String = ( _
                "H 1.008 He 4.0026 Li 6.94 Be 9.0122 B 10.81 C 12.011 N 14.007 O 15.999 F 18.998 Ne 20.18 " & _
                "Na 22.99 Mg 24.305 Al 26.982 Si 28.085 P 30.974 S 32.06 Cl 35.45 Ar 39.948 K 39.098 Ca 40.078 " & _
                "Sc 44.956 Ti 47.867 V 50.942 Cr 51.996 Mn 54.938 Fe 55.845 Co 58.933 Ni 58.693 Cu 63.546 " & _
                "Zn 65.38 Ga 69.723 Ge 72.63 As 74.922 Se 78.971 Br 79.904 Kr 83.798 Rb 85.468 Sr 87.62 " & _
                "Y 88.906 Zr 91.224 Nb 92.906 Mo 95.95 Tc 98 Ru 101.07 Rh 102.91 Pd 106.42 Ag 107.87 " & _
                "Cd 112.41 In 114.82 Sn 118.71 Sb 121.76 Te 127.6 I 126.9 Xe 131.29 Cs 132.91 Ba 137.33 " & _
                "La 138.91 Ce 140.12 Pr 140.91 Nd 144.24 Pm 145 Sm 150.36 Eu 151.96 Gd 157.25 Tb 158.93 " & _
                "Dy 162.5 Ho 164.93 Er 167.26 Tm 168.93 Yb 173.05 Lu 174.97 Hf 178.49 Ta 180.95 W 183.84 " & _
                "Re 186.21 Os 190.23 Ir 192.22 Pt 195.08 Au 196.97 Hg 200.59 Tl 204.38 Pb 207.2 Bi 208.98 " & _
                "Po 209 At 210 Rn 222 Fr 223 Ra 226 Ac 227 Th 232.04 Pa 231.04 U 238.03 Np 237 Pu 244 " & _
                "Am 243 Cm 247 Bk 247 Cf 251 Es 252 Fm 257 Md 258 No 259 Lr 262 D 2.014 T 3.016").Split(" "c)
            For i As Integer = 0 To Table.Length - 1 Step 2
                AtomicWeights.Add(Table(i), Double.Parse(Table(i + 1), Globalization.CultureInfo.InvariantCulture))
            Next
        End Sub

        ''' <summary>
        ''' Setting it reads the formula: its weight, or 0.1 when it cannot be read, and its
        ''' ambiguous pairs of capitals.
        ''' </summary>
        Public Property MolecularFormula() As String
            Get
                Return Formula
            End Get
            Set(ByVal value As String)
                Formula = value
                Dim Position As Integer = 0
                Try
                    Weight = Math.Round(ReadGroup(Position, False), 2)
                    If Formula.Length = 0 Then Weight = 0.1
                Catch ex As FormatException
                    Weight = 0.1
                End Try
                Dim Pairs As New List(Of String)
                For i As Integer = 0 To Formula.Length - 2
                    Dim Pair As String = Formula.Substring(i, 2)
                    Dim Element As String = Pair(0) & Char.ToLower(Pair(1))
                    If Char.IsUpper(Pair(1)) AndAlso Array.IndexOf(AmbiguousPairs, Element) >= 0 AndAlso _
                       (i + 2 = Formula.Length OrElse Not Char.IsLower(Formula(i + 2))) Then
                        Pairs.Add(Pair & " is read as " & Pair(0) & " and " & Pair(1) & ", not " & Element)
                    End If
                Next
                Ambiguity = Pairs.Count > 0
                Interpretation = String.Join(vbCr, Pairs.ToArray())
            End Set
        End Property

        Public ReadOnly Property MolecularWeight() As Object
            Get
                Return Weight
            End Get
        End Property

        Public ReadOnly Property AAMWAmbiguity() As Boolean
            Get
                Return Ambiguity
            End Get
        End Property

        Public ReadOnly Property AAInterpretation() As String
            Get
                Return Interpretation
            End Get
        End Property

        ''' <summary>
        ''' The weight of the atoms and parenthesised groups from Position up to the end, or up to
        ''' the ")" that closes a nested group.
        ''' </summary>
        Private Function ReadGroup(ByRef Position As Integer, ByVal Nested As Boolean) As Double
            Dim Total As Double = 0
            Do While Position < Formula.Length
                Dim c As Char = Formula(Position)
                If c = ")"c Then
                    If Not Nested Then Throw New FormatException()
                    Return Total
                ElseIf c = "("c Then
                    Position += 1
                    Dim GroupWeight As Double = ReadGroup(Position, True)
                    If Position >= Formula.Length Then Throw New FormatException()
                    Position += 1
                    Total += GroupWeight * ReadCount(Position)
                ElseIf Char.IsUpper(c) Then
                    Dim Symbol As String = c
                    Position += 1
                    If Position < Formula.Length AndAlso Char.IsLower(Formula(Position)) Then
                        Symbol &= Formula(Position)
                        Position += 1
                    End If
                    If Not AtomicWeights.ContainsKey(Symbol) Then Throw New FormatException()
                    Total += AtomicWeights(Symbol) * ReadCount(Position)
                Else
                    Throw New FormatException()
                End If
            Loop
            If Nested Then Throw New FormatException()
            Return Total
        End Function

        Private Function ReadCount(ByRef Position As Integer) As Integer
            Dim Start As Integer = Position
            Do While Position < Formula.Length AndAlso Char.IsDigit(Formula(Position))
                Position += 1
            Loop
            If Position = Start Then Return 1
            Return Integer.Parse(Formula.Substring(Start, Position - Start))
        End Function
    End Class
End Namespace
