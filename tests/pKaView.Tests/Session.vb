Imports System.Drawing.Imaging
Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' DataControl as pKaView starts it: created, shown and loaded, on the database file pKa.mdb in a
''' folder of the test's own, made from pKa.sql and seeded with three compounds.
''' </summary>
Public NotInheritable Class Session
    Implements IDisposable

    Public ReadOnly Form As DataControl
    Public ReadOnly Folder As String
    ''' <summary>What each message box or dialog said ("caption: text"), in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly StartFolder As String = Environment.CurrentDirectory

    Public Sub New(Optional ByVal Seeded As Boolean = True)
        Folder = Path.Combine(Path.GetTempPath(), "pKaView.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        If Seeded Then
            Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pKa.sql")))
            Execute("INSERT INTO Name VALUES ('acetic acid', 'Ethanoic acid', 60.05, 'C2H4O2', 1, NULL, NULL, ?, 0)", Picture(Color.Black))
            Execute("INSERT INTO Name VALUES ('benzoic acid', 'Benzenecarboxylic acid', 122.12, 'C7H6O2', 2, ?, NULL, NULL, 1)", Picture(Color.Blue))
            Execute("INSERT INTO Name VALUES ('phenol', 'Hydroxybenzene', 94.11, 'C6H6O', 3, NULL, NULL, NULL, 2)")
            Execute("INSERT INTO pKa VALUES (1, 1, 1, '4.76', 'CRC', 'water')")
            Execute("INSERT INTO pKa VALUES (2, 2, 1, '4.20', 'CRC', 'water')")
            Execute("INSERT INTO pKa VALUES (2, 3, 2, '9.1', 'Lange', 'DMSO')")
        End If
        Form = New DataControl()
        Answer(DialogResult.OK, AddressOf Form.Show)
    End Sub

    Public Shared Function Picture(ByVal Fill As Color) As Byte()
        Using Image As New Bitmap(24, 24), Drawing As Graphics = Graphics.FromImage(Image), Stream As New MemoryStream()
            Drawing.Clear(Fill)
            Image.Save(Stream, ImageFormat.Png)
            Return Stream.ToArray()
        End Using
    End Function

    Public Sub Execute(ByVal Sql As String, ByVal ParamArray Values() As Object)
        Query(Sql, Values).Dispose()
    End Sub

    ''' <summary>The rows that the SQL selects from the database file, as the program left it.</summary>
    Public Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Result As New DataTable()
        Using Connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, "pKa.mdb"))
            Connection.Open()
            Using Command As New SqliteCommand(Sql, Connection)
                For Each Value As Object In Values
                    Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
                Next
                Result.Load(Command.ExecuteReader())
            End Using
        End Using
        Return Result
    End Function

    ''' <summary>The first value that the SQL selects from the database file.</summary>
    Public Function Value(ByVal Sql As String) As Object
        Return Query(Sql).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Runs the action; each message box or dialog it opens is answered with the given result.
    ''' </summary>
    Public Sub Answer(ByVal Result As DialogResult, ByVal Action As Action)
        Dim Timer As New Timer() With {.Interval = 20}
        AddHandler Timer.Tick, _
            Sub()
                For Each Open As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                    If Open.Modal Then
                        Dim Text As Reflection.FieldInfo = Open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Messages.Add(Open.Text & ": " & If(Text Is Nothing, "", CStr(Text.GetValue(Open))))
                        If Result = DialogResult.OK AndAlso Open.AcceptButton IsNot Nothing Then
                            ' A file dialog takes the file name that it shows.
                            Open.AcceptButton.PerformClick()
                        Else
                            Open.DialogResult = Result
                        End If
                    End If
                Next
            End Sub
        Timer.Start()
        Try
            Action()
            Application.DoEvents()
        Finally
            Timer.Dispose()
        End Try
    End Sub

    ''' <summary>Clicks a button (which takes the focus, as under the mouse) or a menu item.</summary>
    Public Sub Click(ByVal Item As Object, Optional ByVal Result As DialogResult = DialogResult.Yes)
        If TypeOf Item Is Control Then Item.Focus()
        Answer(Result, Sub() Item.PerformClick())
    End Sub

    ''' <summary>Types the text into the box, which has the focus meanwhile.</summary>
    Public Sub Type(ByVal Box As Control, ByVal Text As String)
        Box.Focus()
        Box.Text = Text
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer(DialogResult.No, AddressOf Form.Dispose)
        Environment.CurrentDirectory = StartFolder
        SqliteConnection.ClearAllPools()
        Directory.Delete(Folder, True)
    End Sub
End Class
