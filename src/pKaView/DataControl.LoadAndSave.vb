Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class DataControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the database into objds_pKa and DsSaved1 behind the splash, then shows the first
    ''' record.
    ''' </summary>
    Private Sub DataControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFormLoading = True
        SplashScreenControl(True)

        OleDbDataAdapter1.Fill(objds_pKa)
        OleDbDataAdapter2.Fill(objds_pKa)
        daSavedNameTable.Fill(DsSaved1)
        daSaved_pKaTable.Fill(DsSaved1)
        RemoveBindingPlaceholder()

        strSuppliedValueString(intByApp) = "pKaView"
        strSuppliedValueString(intByUser) = "user"
        strSuppliedValueString(intByEdit) = "pKaView, edited by user"

        If DeveloperRuntimeVersion Then
            DeveloperString = DeveloperStringDeveloper
            Me.Text = "pKaView " & DeveloperString
        Else
            Me.Text = "pKaView"
        End If

        SetGridFormat_pKa(grdpKa)
        opFindName.Checked = True
        objds_pKa_PositionChanged()

        SplashScreenClass.Close()
        MainFormLoading = False
    End Sub

    ''' <summary>
    ''' The focus outline drawn with CreateGraphics is lost when the window is redrawn.
    ''' </summary>
    Private Sub DataControl_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        RefreshPictureBoxOutline()
    End Sub

    ''' <summary>
    ''' Shows the record position and the values of the current Name row that no control is bound
    ''' to: the molecular weight, who supplied the values, and the three structures.
    ''' </summary>
    Private Sub objds_pKa_PositionChanged()
        Dim Position As Integer = BindingContext(objds_pKa, "Name").Position
        Dim Count As Integer = BindingContext(objds_pKa, "Name").Count

        If Count = 0 Then
            lblNavLocation.Text = "No Records"
        Else
            lblNavLocation.Text = (Position + 1).ToString() & " of " & Count.ToString()
        End If

        ' While a restore runs, its handler puts the restored values into these boxes.
        If blRestoringCurrentRecord Then Exit Sub

        If Count = 0 Then
            txtMoleWeight.Text = ""
            txtValueSuppliedBy.Text = ""
        Else
            Dim CurrentRow As DataRowView = CType(BindingContext(objds_pKa, "Name").Current, DataRowView)
            If IsDBNull(CurrentRow("MoleWeight")) Then
                txtMoleWeight.Text = ""
            Else
                txtMoleWeight.Text = CStr(CurrentRow("MoleWeight"))
            End If
            If IsDBNull(CurrentRow("ValueSuppliedBy")) Then
                txtValueSuppliedBy.Text = ""
            Else
                intSuppliedValueInteger = CShort(CurrentRow("ValueSuppliedBy"))
                txtValueSuppliedBy.Text = strSuppliedValueString(intSuppliedValueInteger)
            End If
        End If
        ' Showing a record is no change to it.
        blDataChanged = False

        ' With no records there is no row at Position for DisplayStructure to read.
        If Count > 0 Then
            DisplayStructure(picStructure, "StructureCompound", objds_pKa)
            DisplayStructure(picAcidStructure, "StructureAcid", objds_pKa)
            DisplayStructure(picBaseStructure, "StructureBase", objds_pKa)
        Else
            ClearPictureBox(picStructure)
            ClearPictureBox(picAcidStructure)
            ClearPictureBox(picBaseStructure)
        End If
    End Sub

    ''' <summary>
    ''' The Name row that the form shows at Position. Rows(Position) is another row once a row
    ''' before it is deleted and not yet saved.
    ''' </summary>
    Private Function NameRowAt(ByVal Data As DataSet, ByVal Position As Integer) As DataRow
        Return CType(CType(BindingContext(Data, "Name"), CurrencyManager).List(Position), DataRowView).Row
    End Function

    ''' <summary>
    ''' Ends the current edits, puts the unbound values into the current Name row, and saves the
    ''' changes when the user agrees (always when cmdUpdate asks). Returns the user's answer, or
    ''' None when there is nothing to save.
    ''' </summary>
    Private Function UpdateDataSet() As DialogResult
        Dim Answer As DialogResult

        BindingContext(objds_pKa, "Name").EndCurrentEdit()
        BindingContext(objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()

        If BindingContext(objds_pKa, "Name").Count > 0 Then
            Dim CurrentRow As DataRow = CType(BindingContext(objds_pKa, "Name").Current, DataRowView).Row
            If IsNumeric(txtMoleWeight.Text) Then
                If CurrentRow.IsNull("MoleWeight") OrElse CDbl(txtMoleWeight.Text) <> CDbl(CurrentRow("MoleWeight")) Then
                    CurrentRow("MoleWeight") = CDbl(txtMoleWeight.Text)
                End If
            End If
            If blDataChanged Then
                StoreStructure(picStructure, CurrentRow)
                StoreStructure(picAcidStructure, CurrentRow)
                StoreStructure(picBaseStructure, CurrentRow)
            End If
            If CurrentRow.RowState = DataRowState.Added Then
                If CurrentRow.IsNull("ValueSuppliedBy") OrElse CShort(CurrentRow("ValueSuppliedBy")) <> intByUser Then
                    CurrentRow("ValueSuppliedBy") = intByUser
                End If
            ElseIf CurrentRow.RowState = DataRowState.Modified AndAlso Not CurrentRow.IsNull("ValueSuppliedBy") Then
                If CShort(CurrentRow("ValueSuppliedBy")) = intByApp Then
                    CurrentRow("ValueSuppliedBy") = intByEdit
                End If
            End If
        End If

        If Not objds_pKa.HasChanges() Then Return DialogResult.None

        If blBtnUpdateClicked Then
            Answer = DialogResult.Yes
        Else
            Answer = MessageBox.Show("Save the changes to the database?", "Update", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If

        Select Case Answer
            Case DialogResult.Yes
                Dim ChangedRows As ds_pKa = CType(objds_pKa.GetChanges(), ds_pKa)
                Try
                    UpdateDataSource(ChangedRows)
                Catch ex As Exception
                    MessageBox.Show("Error in UpdateDataSet:  " & ex.Message, "Update Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    blUpdateCanceled = True
                    Return DialogResult.Cancel
                End Try
                objds_pKa.AcceptChanges()
                DsSaved1.Clear()
                daSavedNameTable.Fill(DsSaved1)
                daSaved_pKaTable.Fill(DsSaved1)
                blDataChanged = False
            Case DialogResult.No
                objds_pKa.RejectChanges()
                blDataChanged = False
            Case DialogResult.Cancel
                blUpdateCanceled = True
        End Select
        Return Answer
    End Function

    ''' <summary>
    ''' Puts a pasted structure picture into its column as PNG bytes, where it differs from them.
    ''' </summary>
    Private Sub StoreStructure(ByVal StructureBox As PictureBox, ByVal CurrentRow As DataRow)
        If StructureBox.Image Is Nothing Then Exit Sub
        Dim FieldName As String = ReturnPictureBoxFieldName(StructureBox)
        Dim Stream As New MemoryStream()
        StructureBox.Image.Save(Stream, ImageFormat.Png)
        Dim Bytes() As Byte = Stream.ToArray()
        If CurrentRow.IsNull(FieldName) OrElse Convert.ToBase64String(CType(CurrentRow(FieldName), Byte())) <> Convert.ToBase64String(Bytes) Then
            CurrentRow(FieldName) = Bytes
        End If
    End Sub

    ''' <summary>
    ''' Writes the changed rows to the database: Name through OleDbDataAdapter1, pKa through
    ''' OleDbDataAdapter2. Errors go to the caller.
    ''' </summary>
    Private Sub UpdateDataSource(ByVal ChangedRows As ds_pKa)
        OleDbDataAdapter1.Update(ChangedRows)
        OleDbDataAdapter2.Update(ChangedRows)
    End Sub

    ''' <summary>
    ''' Puts the value of FieldName in the re-read row into objds_pKa's Name row at Position and
    ''' into the text box.
    ''' </summary>
    Private Sub RestoreCurrentValue(ByVal FieldName As String, ByVal RestoredTextBox As TextBox, ByVal Position As Integer, ByVal RestoredData As DataSet, ByVal IsValueSuppliedBy As Boolean)
        Dim Value As Object = RestoredData.Tables("Name").Rows(0)(FieldName)
        NameRowAt(objds_pKa, Position)(FieldName) = Value
        If IsDBNull(Value) Then
            RestoredTextBox.Text = ""
        ElseIf IsValueSuppliedBy Then
            RestoredTextBox.Text = strSuppliedValueString(CShort(Value))
        Else
            RestoredTextBox.Text = CStr(Value)
        End If
    End Sub

    Private Sub SetGridFormat_General(ByVal DataGrd As DataGrid)
        SetGridFormat_Name(DataGrd)
        SetGridFormat_pKa(DataGrd)
    End Sub

    ''' <summary>
    ''' Closes the window, which ends the program; in edit mode it first offers to save.
    ''' </summary>
    Private Sub CloseApplication()
        If EditMode Then
            If UpdateDataSet() = DialogResult.Cancel Then Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' True shows the splash while the form loads; False shows it as the About box.
    ''' </summary>
    Private Sub SplashScreenControl(ByVal Loading As Boolean)
        If Loading Then
            SplashScreenClass.cmdOK.Visible = False
            SplashScreenClass.Show()
            SplashScreenClass.Refresh()
        Else
            ' A new form each time: under Mono a form shown before comes back disabled as a dialog.
            SplashScreenClass = New SplashScreen.SplashScreenClass()
            SplashScreenClass.ShowDialog(Me)
        End If
    End Sub
End Class
