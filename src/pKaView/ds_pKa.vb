''' <summary>
''' The typed data set of pKaView: table Name (one row a compound), table pKa (its pKa values) and
''' the relation rlnName_pKa between them. New rows take the next Name_ID and pKa_ID above the
''' largest loaded, since the INSERT commands write both keys.
''' </summary>
Public Class ds_pKa
    Inherits DataSet

    Public Sub New()
        DataSetName = "ds_pKa"
        Dim NameTable As New NameDataTable()
        Dim pKaTable As New DataTable("pKa")
        AddColumns(pKaTable, GetType(Integer), "Name_ID", "pKa_ID", "pKa_No")
        AddColumns(pKaTable, GetType(String), "pKa_Value", "Reference", "Solvent")
        pKaTable.Columns("pKa_ID").AutoIncrement = True
        pKaTable.Columns("pKa_ID").AutoIncrementSeed = 1
        pKaTable.PrimaryKey = New DataColumn() {pKaTable.Columns("pKa_ID")}
        Tables.Add(NameTable)
        Tables.Add(pKaTable)
        Relations.Add("rlnName_pKa", NameTable.Columns("Name_ID"), pKaTable.Columns("Name_ID"))
    End Sub

    Public ReadOnly Property Name() As NameDataTable
        Get
            Return CType(Tables("Name"), NameDataTable)
        End Get
    End Property

    Public ReadOnly Property pKa() As DataTable
        Get
            Return Tables("pKa")
        End Get
    End Property

    Private Shared Sub AddColumns(ByVal Table As DataTable, ByVal ColumnType As Type, ByVal ParamArray ColumnNames() As String)
        For Each ColumnName As String In ColumnNames
            Table.Columns.Add(ColumnName, ColumnType)
        Next
    End Sub

    Public Class NameDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Name")
            AddColumns(Me, GetType(String), "CompoundAlphaName", "CompoundName", "MolFormula")
            AddColumns(Me, GetType(Double), "MoleWeight")
            AddColumns(Me, GetType(Integer), "Name_ID")
            AddColumns(Me, GetType(Byte()), "StructureAcid", "StructureBase", "StructureCompound")
            AddColumns(Me, GetType(Short), "ValueSuppliedBy")
            Columns("Name_ID").AutoIncrement = True
            Columns("Name_ID").AutoIncrementSeed = 1
            PrimaryKey = New DataColumn() {Columns("Name_ID")}
        End Sub

        Public ReadOnly Property CompoundAlphaNameColumn() As DataColumn
            Get
                Return Columns("CompoundAlphaName")
            End Get
        End Property
    End Class
End Class
