-- The schema of pKaView's database: one Name row a compound, its pKa values in pKa.
CREATE TABLE Name (
    CompoundAlphaName VARCHAR(100),
    CompoundName VARCHAR(100),
    MoleWeight DOUBLE,
    MolFormula VARCHAR(30),
    Name_ID INT PRIMARY KEY,
    StructureAcid BLOB,
    StructureBase BLOB,
    StructureCompound BLOB,
    ValueSuppliedBy SMALLINT
);

CREATE TABLE pKa (
    Name_ID INT,
    pKa_ID INT PRIMARY KEY,
    pKa_No INT,
    pKa_Value VARCHAR(10),
    Reference VARCHAR(100),
    Solvent VARCHAR(50)
);
