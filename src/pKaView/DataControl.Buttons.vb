Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports clsChemicalCompoundStructure
Imports MolControlLibrary     '--   Insert for the MolWt controls


Partial Public Class DataControl
    Inherits System.Windows.Forms.Form


#Region " Set Grid Table Style "

#Region " SetGridFormat_pKa Sub "

    '****************************************************************************************
    '
    '   Procedure:  SetGridFormat_pKa()
    '
    '   Decription: Sets Compound pKa Grid table style.
    '
    '   Parameters: DataGrid
    '
    '   Returns:    None
    '
    '   Date:           Modifications:
    '   02/09/03        Copied from frmLCQ_Controls and modified.
    '
    '****************************************************************************************

    Private Sub SetGridFormat_pKa(ByVal DataGrd As DataGrid)


        With DataGrd

            '***************************** Name Style *******************************

            '------ Set up table style ------
            Dim TblStyleName_pKa As DataGridTableStyle
            ' MappingName must equal the name of objds_pKa.Tables(1), because the grid applies a
            ' style only to the table with that name. Only the columns added below are shown, in
            ' AddRange order.
            TblStyleName_pKa = New DataGridTableStyle()
            With TblStyleName_pKa
                .MappingName = objds_pKa.Tables(1).TableName
            End With

            '------ Set up table textboxes ------

            'Field  1 - Name_ID
            Dim Name_ID As DataGridTextBoxColumn
            Name_ID = New DataGridTextBoxColumn()
            With Name_ID
                .MappingName = "Name_ID"
                .HeaderText = "Name ID"
                .Width = 50
            End With

            'Field  2 - pKa_ID
            Dim pKa_ID As DataGridTextBoxColumn
            pKa_ID = New DataGridTextBoxColumn()
            With pKa_ID
                .MappingName = "pKa_ID"
                .HeaderText = "pKa ID"
                .Width = 50
            End With

            'Field  3 - pKa_No
            Dim pKa_No As DataGridTextBoxColumn
            pKa_No = New DataGridTextBoxColumn()
            With pKa_No
                .MappingName = "pKa_No"
                .HeaderText = "pKa No"
                .Width = 50
            End With

            'Field  4 - pKa_Value
            Dim pKa_Value As DataGridTextBoxColumn
            pKa_Value = New DataGridTextBoxColumn()
            With pKa_Value
                .MappingName = "pKa_Value"
                .HeaderText = "pKa Value"
                .Width = 70
            End With

            'Field 5 - Reference
            Dim Reference As DataGridTextBoxColumn
            Reference = New DataGridTextBoxColumn()
            With Reference
                .MappingName = "Reference"
                .HeaderText = "Reference"
                .Width = 110
            End With

            'Field  6 - Solvent
            Dim Solvent As DataGridTextBoxColumn
            Solvent = New DataGridTextBoxColumn()
            With Solvent
                .MappingName = "Solvent"
                .HeaderText = "Solvent"
                .Width = 100
            End With
            '------ Add tablestyles to the grid ------
            TblStyleName_pKa.GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                                        {Name_ID, _
                                                            pKa_ID, _
                                                            pKa_No, _
                                                            pKa_Value, _
                                                            Reference, _
                                                            Solvent})
            ' Unlike SetGridFormat_Name, this does not clear existing styles first. The grid must
            ' not already hold a style with this MappingName, or Add raises an ArgumentException.
            DataGrd.TableStyles.Add(TblStyleName_pKa)
        End With

    End Sub
#End Region 'SetGridFormat_pKa

#Region " SetGridFormat_Name() "

    '****************************************************************************************
    '
    '   Procedure:  SetGridFormat_Name()
    '
    '   Decription: Sets Name portion of grid table style for Compound
    '               window.
    '
    '   Parameters: DataGrid
    '
    '   Returns:    None
    '
    '   Date:           Modifications:
    '   02/09/03        Copied from frmLCQ_Controls and modified.
    '
    '****************************************************************************************
    Private Sub SetGridFormat_Name(ByVal DataGrd As DataGrid)
        Try
            '** Clear exitig table styles so re-creating table style will not create
            '   an error.
            DataGrd.TableStyles.Clear()

            'This Gets or sets the collection of DataGridTableStyle objects for this DataGrid(p. 9: Property; p. 282: Collection).
            With DataGrd
                '***************************** Name Style *******************************

                '------ Set up table style ------
                Dim TblStyleName As DataGridTableStyle
                ' The same name-matching rule applies here to objds_pKa.Tables(0); columns left
                ' out of the AddRange below are not shown.
                TblStyleName = New DataGridTableStyle()
                With TblStyleName
                    .MappingName = objds_pKa.Tables(0).TableName
                End With

                '------ Set up table textboxes ------

                'Field  1 - AlphaName
                Dim AlphaName As DataGridTextBoxColumn
                AlphaName = New DataGridTextBoxColumn()
                With AlphaName
                    .MappingName = "CompoundAlphaName"
                    .HeaderText = "Alpha Name"
                    .Width = 175
                End With

                'Field  2 - CompoundName
                Dim CompoundName As DataGridTextBoxColumn
                CompoundName = New DataGridTextBoxColumn()
                With CompoundName
                    .MappingName = "CompoundName"
                    .HeaderText = "Compound Name"
                    .Width = 175
                End With


                'Field  3 - MoleWeight
                Dim MoleWeight As DataGridTextBoxColumn
                MoleWeight = New DataGridTextBoxColumn()
                With MoleWeight
                    .MappingName = "MoleWeight"
                    .HeaderText = "Mole Weight"
                    .Width = 80
                End With

                'Field  4 - MolFormula
                Dim MolFormula As DataGridTextBoxColumn
                MolFormula = New DataGridTextBoxColumn()
                With MolFormula
                    .MappingName = "MolFormula"
                    .HeaderText = "Mole Formula"
                    .Width = 80
                End With

                'Field  5 - Name_ID
                Dim Name_ID As DataGridTextBoxColumn
                Name_ID = New DataGridTextBoxColumn()
                With Name_ID
                    .MappingName = "Name_ID"
                    .HeaderText = "Name ID"
                    .Width = 60
                End With
                '------ Add tablestyles to the grid ------
                TblStyleName.GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                                        {AlphaName, _
                                                            CompoundName, _
                                                            MoleWeight, _
                                                            MolFormula, _
                                                            Name_ID})
                .TableStyles.Add(TblStyleName)


            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & Err.Number.ToString)
        End Try
    End Sub
#End Region 'SetGridFormat_Name

#Region " MoleWeightValidate Function"
    ''' <summary>
    ''' IsNumeric rejects an empty or blank box, so a cleared weight blocks saving and navigating in
    ''' edit mode. It accepts forms such as " 12.5 " or "1E3", and uses the current culture's
    ''' decimal separator.
    ''' </summary>
    Private Function MoleWeightValidate() As Boolean
        If Not IsNumeric(Me.txtMoleWeight.Text) Then

            MessageBox.Show("The molecular weight value must be a numeric value.", "Error Molecualr Weight Value", MessageBoxButtons.OK)
            Return False

        End If
        Return True
    End Function
#End Region 'MoleWeightValidate Function

#End Region 'Set Grid Table Style

#Region " txtMoleWeight.TextChanged "
    '****************************************************************************************
    '
    '   Procedure:  txtMoleWeight_TextChanged
    '
    '   Description:The procedure handles when the mole weight changes.
    '
    '   Parameters: Sender as Object, E as EventArgs
    '
    '   Returns:    Nothing
    '
    '   Date:           Modifications:
    '   11/22/05        Insert Header
    '
    '****************************************************************************************
    Private Sub txtMoleWeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoleWeight.TextChanged
        ' TextChanged also fires when data binding or cmdOK_Click writes the box, so blDataChanged
        ' can become True without the user typing.
        blDataChanged = True
    End Sub
#End Region 'txtMoleWeight TextChanged

#Region " CmdCancel_Click "

    '****************************************************************************************
    '
    '   Procedure:  CmdCancel_Click()
    '
    '   Decription: Cancel changes in current record and array data.
    '
    '   Parameters: cmdCancel.Click
    '
    '   Returns:    None
    '
    '   Date:           Modifications:
    '   02/09/03        Copied from UpdatepKa and modified.
    '
    '****************************************************************************************

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdCancel.Click

        ' Only the pending edit of the current Name row is dropped. If that row came from AddNew
        ' and was never ended, cancelling removes it.
        BindingContext(objds_pKa, "Name").CancelCurrentEdit()
        objds_pKa_PositionChanged()
        blAddNewClicked = False
        ' Reset Add and Navigational controls
        EnableAdd_NavButtonsMenus()
    End Sub
#End Region 'CmdCancel_Click

#Region " cmdCancelAll_Click "

    '****************************************************************************************
    '
    '   Procedure:  cmdCancelAll_Click()
    '
    '   Decription: Cancels all changes since loading form
    '
    '   Parameters: cmdCancel_All_Click
    '
    '   Returns:    None
    '
    '   Date:           Modifications:
    '   02/09/03        Copied from UpdatepKa and modified.
    '
    '****************************************************************************************

    Private Sub cmdCancelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdCancelAll.Click
        ' RejectChanges rolls every table back to the last AcceptChanges, not to form load. Added
        ' rows disappear, deleted rows return and edited values revert. Deletions already saved by
        ' cmdDelete_Click were accepted and are not undone.
        objds_pKa.RejectChanges()
        objds_pKa_PositionChanged()
        blAddNewClicked = False
        ' Reset Add and Navigational controls
        EnableAdd_NavButtonsMenus()
    End Sub
#End Region 'cmdCancelAll_Click

#Region " cmdDelete_Click "

    '****************************************************************************************
    '
    '   Procedure:  cmdDelete_Click()
    '
    '   Decription: This routine will delete a record from the database. Use this command
    '               button in combination with the Dataset. This works with the bound controls
    '               where the CurrencyManager indexes through records.
    '
    '   Parameters: cmdDelete.Click
    '
    '   Returns:    None
    '
    '   Date:           Modifications:
    '   01/30/03        clean up module.
    '   02/09/03        Copied from pKa_NameFormControls and modified.
    '****************************************************************************************

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdDelete.Click

        Dim dsDeleted As New ds_pKa
        Dim objDialogResult As DialogResult

        With Me

            ' With no records there is nothing to remove, and RemoveAt on an empty list would
            ' fail.
            If .BindingContext(objds_pKa, "Name").Count > 0 Then
                DeleteMode = True

                Try
                    objDialogResult = MessageBox.Show("Delete Record?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    ' Exit Sub inside the Try still runs the Finally block, so DeleteMode is reset
                    ' on No as well.
                    If objDialogResult = DialogResult.No Then Exit Sub

                    ' RemoveAt on the bound list marks an existing row Deleted; a row still in the
                    ' Added state is dropped outright.
                    .BindingContext(objds_pKa, "Name").RemoveAt(.BindingContext(objds_pKa, "Name").Position)

                    ' GetChanges collects every pending change in the data set, not only this
                    ' deletion, so unsaved edits to other rows are sent to UpdateDataSource too.
                    ' It returns Nothing when nothing is pending, as when the removed row was
                    ' itself added, never saved, and nothing else changed.
                    dsDeleted = objds_pKa.GetChanges()
                    If Not dsDeleted Is Nothing Then
                        Try
                            UpdateDataSource(dsDeleted)
                            ' Merge brings back whatever UpdateDataSource left in the change set.
                            ' AcceptChanges then clears all row states, so the same changes are
                            ' not sent again and Cancel All can no longer undo them.
                            objds_pKa.Merge(dsDeleted)
                            objds_pKa.AcceptChanges()

                        Catch ex As Exception
                            ' After a failed update no AcceptChanges runs, so the row stays marked
                            ' deleted and pending in the data set, hidden from the bound controls.
                            MessageBox.Show("Error in UdateDateSet:  " & Err.Description, _
                            "Update Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Exit Sub
                        End Try
                    End If

                Catch ex As Exception
                    MessageBox.Show("Error: " & Err.Number & " " & Err.Description)
                Finally
                    DeleteMode = False
                End Try

            End If
        End With

    End Sub
#End Region 'cmdDelete_Click

#Region " cmdAdd_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdAdd_Click()
    ''
    ''   Decription: Add another record to the array
    ''
    ''   Parameters: cmdAdd.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''   03/05/03        update comments.
    ''   06/12/03        Added AddMode = True.
    ''   06/16/03        Turn off Add and Navigate to Left tool bar buttons and
    ''                   navigation menu selections.
    ''
    ''****************************************************************************************

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdAdd.Click
        ' Same save-first guard as the navigation handlers; a failed check or a Cancel means no
        ' new row is added.
        If EditMode Then
            If MoleWeightValidate() = False Then Exit Sub
            If UpdateDataSet() = DialogResult.Cancel Then Exit Sub
        End If

        Try
            ' Set before AddNew and not cleared here even if AddNew throws. cmdUpdate_Click,
            ' cmdCancel_Click and cmdCancelAll_Click clear it.
            blAddNewClicked = True
            ' Commits pending edits of the current row before AddNew moves the position to the new
            ' blank row.
            BindingContext(objds_pKa, "Name").EndCurrentEdit()
            BindingContext(objds_pKa, "Name").AddNew()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The new row has no structure images yet, so the boxes are emptied rather than left
        ' showing the previous compound.
        ClearPictureBox(picAcidStructure)
        ClearPictureBox(picBaseStructure)
        ClearPictureBox(picStructure)
        objds_pKa_PositionChanged()
        ' Navigation stays off while the new row is open; cmdUpdate_Click, cmdCancel_Click and
        ' cmdCancelAll_Click turn it back on.
        DisableAdd_NavButtonsMenus()
    End Sub
#End Region 'cmdAdd_Click

#Region " cmdUpdate_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdUpdate_Click()
    ''
    ''   Decription: Update the current record in the data set.
    ''
    ''   Parameters: cmdUpdate.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''   03/05/03        update comments.
    ''   06/12/03        Added "AddMode = True".
    ''
    '****************************************************************************************

    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdUpdate.Click
        Try

            ' Here update row with new pKa values for pKa table row
            If MoleWeightValidate() = False Then Exit Sub

            ' The flag brackets the call so UpdateDataSet can tell it came from this button. It is
            ' reset only if UpdateDataSet returns without throwing.
            blBtnUpdateClicked = True
            ' The returned DialogResult is not used here; a cancel is read through
            ' blUpdateCanceled below.
            UpdateDataSet()
            blBtnUpdateClicked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        blAddNewClicked = False


        ' blUpdateCanceled is consumed and cleared here. When it is set, AddMode and the position
        ' refresh are left alone.
        If blUpdateCanceled Then
            blUpdateCanceled = False
        Else
            AddMode = False ' June 4 2004
            objds_pKa_PositionChanged()
        End If
        ' This runs on both branches, and EnableAdd_NavButtonsMenus itself sets AddMode to False,
        ' so AddMode ends False even after a cancelled update.
        EnableAdd_NavButtonsMenus()

    End Sub
#End Region 'cmdUpdate_Click

#Region " cmdLoad_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdLoad_Click()
    ''
    ''   Decription: Handles the Load button; performs no action.
    ''
    ''   Parameters: cmdLoad Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''****************************************************************************************

    Private Sub cmdLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdLoad.Click


    End Sub
#End Region 'cmdLoad

#Region " Navigation Click Methods "

#Region "cmdFirst, mnsRepositionMoveFirst_Click, cmdNavAccMoveFirst_Click"

    ''***************************************************************************************
    ''
    ''   Procedure:  cmdFirst_Click()
    ''
    ''   Decription: Move to the first record in the database if on from tool bar button,
    ''               tool bar context menu or the small tool bar left of the editing controls.
    ''   Parameters: cmdFirst.Click, mnsRepositionMoveFirst.Click
    ''
    ''   Date:           Modifications:
    ''   01/30/03        clean up module (add comments and remove unneeded code
    ''                   segments).
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''   03/06/03        Update comments (PCR 6157).
    ''   06/16/03        Update Add and Navigation  tool bar buttons and navigations
    ''                   menu selections to turn on 
    ''
    ''****************************************************************************************
    Private Sub cmdNavFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnsRepositionMoveFirst.Click, cmdNavFirst.Click, cmdNavAccMoveFirst.Click

        Dim intnewposition As Integer

        ' In edit mode the current record is checked and saved before moving. A non-numeric
        ' weight, or a Cancel from UpdateDataSet, leaves the position unchanged.
        If EditMode Then
            If MoleWeightValidate() = False Then Exit Sub
            If UpdateDataSet() = DialogResult.Cancel Then Exit Sub
        End If

        intnewposition = 0
        Me.BindingContext(objds_pKa, "Name").Position = intnewposition
        objds_pKa_PositionChanged()
        RefreshPictureBoxOutline()

    End Sub
#End Region '&First

#Region " cmdLast_Click"

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdLast_Click()
    ''
    ''   Decription: Move to the last record in the database if on from tool bar button,
    ''               tool bar context menu or the small tool bar left of the editing controls.
    ''   Parameters: cmdLast.Click
    ''
    ''   Date:           Modifications:
    ''   01/30/03        clean up module (add comments and remove unneeded code
    ''                   segments).
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''   03/21/03        cmdLast now moves to last record in database-- not last
    ''                   record in Name datatable.
    ''   06/16/03        Update Add and Navigation  tool bar buttons and navigations
    ''                   menu selections to turn on 
    ''
    ''****************************************************************************************
    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnsRepositionMoveLast.Click, cmdLast.Click, cmdNavAccMoveLast.Click
        Dim intnewposition As Integer

        If EditMode Then
            If MoleWeightValidate() = False Then Exit Sub
            If UpdateDataSet() = DialogResult.Cancel Then Exit Sub
        End If

        ' Rows.Count also counts rows marked Deleted, so it can be larger than the bound list. The
        ' CurrencyManager clamps an out-of-range Position to the last row, and ignores the
        ' assignment when the list is empty.
        intnewposition = objds_pKa.Tables("Name").Rows.Count - 1
        Me.BindingContext(objds_pKa, "Name").Position = intnewposition

        objds_pKa_PositionChanged()
        RefreshPictureBoxOutline()
        'REM  Added Position Changed between MS4 and MS5 to fix list index error.

    End Sub
#End Region 'cmdLast Click

#Region " cmdPrevious_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdPrevious_Click()
    ''
    ''   Decription: Move to the previous record in the database if on from tool bar button,
    ''               tool bar context menu or the small tool bar left of the editing controls.
    ''   Parameters: cmdPrevious.Click
    ''
    ''   Date:           Modifications:
    ''   01/30/03        clean up module (add comments and remove unneeded code
    ''                   segments).
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''   06/16/03        Update Add and Navigation  tool bar buttons and navigations
    ''                   menu selections to turn on 
    ''
    ''****************************************************************************************
    Private Sub cmdNavPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnsRepositionMovePrevious.Click, cmdNavPrev.Click, cmdNavAccMovePrevious.Click

        Dim intnewposition As Integer

        If EditMode Then
            If MoleWeightValidate() = False Then Exit Sub
            If UpdateDataSet() = DialogResult.Cancel Then Exit Sub
        End If

        ' On the first record this asks for -1, which the CurrencyManager clamps to 0, so Previous
        ' stays put instead of failing.
        intnewposition = Me.BindingContext(objds_pKa, "Name").Position - 1
        Me.BindingContext(objds_pKa, "Name").Position = intnewposition

        objds_pKa_PositionChanged()
        RefreshPictureBoxOutline()
    End Sub
#End Region 'cmdNavPrev_Click

#Region " cmdNavNext_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdNavNext_Click()
    ''                sender parameter mnsRepositionMoveNext.Click
    ''   Decription: Move to the next record in the database if on from tool bar button,
    ''               tool bar context menu or the small tool bar left of the editing controls.
    ''   Parameters: cmdNext.Click, mnsRepositionMoveNext.Click, cmdNavAccMoveNext.Click
    ''
    ''   Date:           Modifications:
    ''   01/30/03        clean up module (add comments and remove unneeded code
    ''                   segments).
    ''   02/09/03        Copied from pKa_NameFormControls and modified.
    ''   06/16/03        Update Add and Navigation  tool bar buttons and navigations
    ''                   menu selections to turn on 
    ''
    ''****************************************************************************************
    Private Sub cmdNavNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnsRepositionMoveNext.Click, cmdNavNext.Click, cmdNavAccMoveNext.Click

        Dim intnewposition As Integer

        If EditMode Then
            If MoleWeightValidate() = False Then Exit Sub
            If UpdateDataSet() = DialogResult.Cancel Then Exit Sub
        End If

        ' Past the last record the CurrencyManager clamps Position back to the last row.
        intnewposition = Me.BindingContext(objds_pKa, "Name").Position + 1
        Me.BindingContext(objds_pKa, "Name").Position = intnewposition

        objds_pKa_PositionChanged()
        RefreshPictureBoxOutline()

    End Sub
#End Region 'cmdNavNext_Click

#End Region 'Navigation Click Methods

#Region " cmdEdit_Click"

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdEdit_Click()
    ''
    ''   Decription: Switch the form into or out of edit mode.
    ''
    ''   Parameters: cmdEdit Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        copied from UpdatepKa.vb, frmLCQ_Controls and modified.
    ''   03/06/03        Update comments and edit window layout and contols to
    ''                   improve efficiency (PCR 6157).
    ''   06/17/03        Basic operation of Controls:
    ''
    ''   1.  Entering edit mode shows the editing buttons and menu items, makes the
    ''       record fields editable and hides the find controls.
    ''
    ''   2.  Leaving edit mode first updates the data set (the user may cancel), then
    ''       hides the editing buttons and menu items, makes the record fields read only
    ''       and shows the find controls again.
    ''
    ''****************************************************************************************

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdEdit.Click
        With Me

            If Not EditMode Then
                EditMode = True
                AddMode = False


                .cmdEdit.Text = "Exit &Edit"


                ' Set editing window cmd buttons visible 
                .cmdCancel.Visible = True
                .cmdAdd.Visible = True
                .cmdCancelAll.Visible = True
                .cmdDelete.Visible = True
                .cmdUpdate.Visible = True
                .cmdAdd_pKaValue.Visible = True
                .cmdDelete_pKavalue.Visible = True
                .cmdOK.Visible = True
                .cmdRestore.Visible = True

                ' EnableAdd_NavButtonsMenus does not re-enable cmdAdd after an add, so it is
                ' turned back on here.
                .cmdAdd.Enabled = True


                .mnsEditEditRecord.Text = "Exit &Edit"
                .mnsEditCancel.Visible = True
                .mnsEditAdd.Visible = True
                .mnsEditCancelAll.Visible = True
                .mnsEditDelete.Visible = True
                .mnsEditUpdate.Visible = True
                .mnsEditAddpKaValue.Visible = True
                .mnsEditDeletePKaValue.Visible = True
                .mnsEditRestoreCurrent.Visible = True


                ' Enable Manual Molecular Weight Check Box 
                .chkManualMWt.Enabled = True
                .txtCompoundAlphaName.ReadOnly = False
                .txtCompoundName.ReadOnly = False
                .txtMoleWeight.ReadOnly = False
                .txtMolFormula.ReadOnly = False
                .txtName_ID.ReadOnly = False
                ' txtValueSuppliedBy stays read only in both modes.
                .txtValueSuppliedBy.ReadOnly = True
                .txt_pKaValue.ReadOnly = False
                .txtSolvent.ReadOnly = False
                .txtRef.ReadOnly = False
                .picStructure.BackColor = System.Drawing.Color.White
                .picBaseStructure.BackColor = System.Drawing.Color.White
                .picAcidStructure.BackColor = System.Drawing.Color.White
                StructureEditable = True
                ' The compound combo is off while editing, so a record cannot be picked from it
                ' until edit mode ends.
                Me.cboName.Enabled = False
                ' While editing, Enter runs the formula check; leaving edit mode hands Enter back
                ' to cmdFilter.
                Me.AcceptButton = Me.cmdOK
                .cmdFilter.Visible = False
                .txtFindName.Visible = False
                .txtFindMolFormula.Visible = False
                .opFindMolFormula.Visible = False
                .opFindName.Visible = False
            Else

                ' Leaving edit mode saves first. Cancel keeps the form in edit mode with every
                ' control as it was.
                If UpdateDataSet() = DialogResult.Cancel Then
                    Exit Sub
                End If

                EditMode = False
                ' The save above ends an add left open, so navigation and Delete come back.
                EnableAdd_NavButtonsMenus()

                .cmdEdit.Text = "&Edit"

                ' Set editing window cmd buttons invisible 
                .cmdCancel.Visible = False
                .cmdAdd.Visible = False
                .cmdCancelAll.Visible = False
                .cmdDelete.Visible = False
                .cmdUpdate.Visible = False
                .cmdAdd_pKaValue.Visible = False
                .cmdDelete_pKavalue.Visible = False
                .cmdOK.Visible = False
                .cmdRestore.Visible = False

                ' Disable Manual Molecular Weight Check Box 
                .chkManualMWt.Enabled = False

                .mnsEditEditRecord.Text = "&Edit Database"
                .mnsEditCancel.Visible = False
                .mnsEditAdd.Visible = False
                .mnsEditCancelAll.Visible = False
                .mnsEditDelete.Visible = False
                .mnsEditUpdate.Visible = False
                .mnsEditAddpKaValue.Visible = False
                .mnsEditDeletePKaValue.Visible = False
                .mnsEditRestoreCurrent.Visible = False

                .txtCompoundAlphaName.ReadOnly = True
                .txtCompoundName.ReadOnly = True
                .txtMoleWeight.ReadOnly = True
                .txtMolFormula.ReadOnly = True
                .txtName_ID.ReadOnly = True
                .txtValueSuppliedBy.ReadOnly = True
                .txt_pKaValue.ReadOnly = True
                .txtSolvent.ReadOnly = True
                .txtRef.ReadOnly = True
                .picStructure.BackColor = .cmdEdit.BackColor
                .picBaseStructure.BackColor = .cmdEdit.BackColor
                .picAcidStructure.BackColor = .cmdEdit.BackColor
                StructureEditable = False
                Me.cboName.Enabled = True
                Me.AcceptButton = Me.cmdFilter
                .cmdFilter.Visible = True
                .txtFindName.Visible = True
                .txtFindMolFormula.Visible = True
                .opFindMolFormula.Visible = True
                .opFindName.Visible = True
            End If
        End With

    End Sub
#End Region 'cmdEdit Click

#Region " cmdCompoundStructure_Click"

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdCompoundStructure_Click()
    ''
    ''   Decription: Loading the the picture box with the compound image.
    ''
    ''   Parameters: cmdLoadStructure_Click.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from frmLCQ_Controls and modified.
    ''****************************************************************************************

    Private Sub cmdCompoundStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdCompoundStructure.Click
        With Me

            Dim byteBLOB() As Byte
            Dim xRowCount As Integer
            ' Position indexes the rows the form shows, not Rows, which also holds rows deleted but
            ' not yet saved. On an empty table Position is -1 and there is no structure to show.
            xRowCount = .BindingContext(.objds_pKa, "Name").Position
            If xRowCount < 0 Then Exit Sub

            ' For a row without a structure, the old image is disposed before its reference is
            ' dropped, releasing its GDI+ resources at once instead of at collection.
            If Not IsDBNull(.NameRowAt(.objds_pKa, xRowCount).Item("StructureCompound")) Then

                byteBLOB = .NameRowAt(.objds_pKa, xRowCount).Item("StructureCompound")
            Else
                If Not .picStructure.Image Is Nothing Then
                    .picStructure.Image.Dispose()
                    .picStructure.Image = Nothing
                End If
                Exit Sub
            End If

            Dim xrow As DataRow
            xrow = .NameRowAt(.objds_pKa, xRowCount)
            If Not xrow.IsNull("StructureCompound") Then
                .picStructure.Image = DBHelper.ImageFromBlob(byteBLOB)
            End If
        End With
    End Sub
#End Region 'cmdCompoundStructure_Click

#Region " cmdAdd_pKaValue_Procedure"

#Region " cmdAdd_pKaValue_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdAdd_pKaValue_Click()
    ''
    ''   Decription: Add a new pKa to a compound and makes it current using the BindingContext as all bound controls automatically will be updated.
    ''
    ''   Parameters: cmdAdd_NewpKa_Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from frmLCQ_Controls and modified.
    ''   06/27/03        The current Position is now rember movign from record to
    ''                   record .  This way when a new record is added, the
    ''                   current record the user is on can put its own pKa and
    ''                   solvent values in the textbox fields and add them to an
    ''                   existing compound (new pKa Value) where other pKa Values
    ''                   and solvents are added for the compound.
    ''****************************************************************************************

    Private Sub cmdAdd_pKaValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdAdd_pKaValue.Click
        Try
            ' Adds another row to the  pKa data table.  
            BindingContext(objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()
            BindingContext(objds_pKa, "Name.rlnName_pKa").AddNew()
            Dim currentposition As Integer = BindingContext(objds_pKa, "pKa").Position
            ' Count already includes the row AddNew just created, so a compound with two pKa rows
            ' gets 3 for the new one.
            Dim pKa_New_No As Integer = BindingContext(objds_pKa, "Name.rlnName_pKa").Count

            ' Current is an Object, so this call is late-bound and compiles only with Option
            ' Strict Off.
            BindingContext(objds_pKa, "Name.rlnName_pKa").Current.item("pKa_No") = pKa_New_No

            txt_pKaValue.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        objds_pKa_PositionChanged()  'This method will relink the data bound controls on this form.

    End Sub
#End Region 'cmdAdd_pKaValue_Click

#End Region 'cmdAdd_pKaValue Procedure

#Region " cmdWriteToFile_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdWriteToFile_Click()
    ''
    ''   Decription: Button to save pic to file.
    ''
    ''   Parameters: cmdWriteToFile_Click.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from frmLCQ_Controls and modified.
    ''****************************************************************************************

    Private Sub cmdWriteToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdWriteToFile.Click
        With Me
            Dim blob As Byte()
            Dim xRowCount As Integer
            xRowCount = .BindingContext(.objds_pKa, "Name").Position
            ' Reads the same row as cmdCompoundStructure_Click. With no record, or one whose
            ' StructureCompound is DBNull, there are no bytes to write and no save dialog opens.
            If xRowCount < 0 OrElse IsDBNull(.NameRowAt(.objds_pKa, xRowCount).Item("StructureCompound")) Then Exit Sub
            blob = .NameRowAt(.objds_pKa, xRowCount).Item("StructureCompound")

            If .sfdSaveFile.ShowDialog() <> DialogResult.OK Then Exit Sub

            Dim sFileName As String
            sFileName = .sfdSaveFile.FileName

            ' FileMode.Create truncates an existing file. The bytes are written exactly as stored,
            ' so the file has whatever image format the row holds. The file is closed even when
            ' the write fails.
            Using f As New FileStream(sFileName, FileMode.Create, FileAccess.Write)
                f.Write(blob, 0, blob.Length)
            End Using

        End With
    End Sub
#End Region 'cmdWriteToFile

#Region " cmdDelete_pKavalue_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdDelete_pKavalue_Click()
    ''
    ''   Decription: Delete the last pKa value of the current compound.
    ''
    ''   Parameters: cmdDelete_pKavalue_Click()
    ''  
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from frmLCQ_Controls and modified.
    ''****************************************************************************************

    Private Sub cmdDelete_pKavalue_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdDelete_pKavalue.Click
        Dim pKaCount As Integer = BindingContext(objds_pKa, "Name.rlnName_pKa").Count

        If pKaCount > 0 Then

            ' The last child in list order is removed, not the one the user is on: with three pKa
            ' rows, position 2 goes. As long as list order follows pKa_No, removing only from the
            ' end keeps the count-based numbering in cmdAdd_pKaValue_Click from repeating a
            ' number. There is no confirmation. The row is only marked in the data set until the
            ' next save, and Cancel All brings it back.
            BindingContext(objds_pKa, "Name.rlnName_pKa").Position = pKaCount - 1
            BindingContext(objds_pKa, "Name.rlnName_pKa").RemoveAt(BindingContext(objds_pKa, "Name.rlnName_pKa").Position)

        End If

    End Sub
#End Region 'cmdDelete_pKavalue_Click 

#Region " cmdReadFile_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdReadFile_Click()
    ''
    ''   Decription: Read file into picture box
    ''
    ''   Parameters: cmdReadFile_Click.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from frmLCQ_Controls and modified.
    ''****************************************************************************************

    Private Sub cmdReadFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdReadFile.Click
        With Me
            Dim sFullFilepath As String
            With ofdOpenFile
                .Filter = "All files (*.*)|*.*|Image files (*.emf;*.jpg;*.jpeg;*.gif;*.png;*.tif;*.bmp;*.skc)|*.jpg;*.jpeg;*.gif;*.png;*.tif;*.bmp;*.skc"
                If .ShowDialog = DialogResult.OK Then
                Else
                    Exit Sub
                End If

                sFullFilepath = .FileName
            End With
            Dim f As FileStream
            Dim b() As Byte

            f = New FileStream(sFullFilepath, FileMode.Open, FileAccess.Read)
            ' The buffer is sized to the whole file. CInt limits this to files under 2 GB, and an
            ' empty file gives an empty array.
            ReDim b(CInt(f.Length - 1))
            Dim stmBLOBData As New MemoryStream(b)
            ' A file that does not decode as a picture, an empty one among them, is reported, and
            ' both streams are closed either way.
            Try
                f.Read(b, 0, CInt(f.Length))
                stmBLOBData.Write(b, 0, CInt(f.Length))

                ' Only picStructure is set; nothing in this method stores the bytes in the current
                ' row.
                picStructure.Image = DBHelper.ImageFromBlob(b)
                Dim m_img As Image = DBHelper.ImageFromBlob(b)
                Dim d_graph As Graphics

                ' Drawing through CreateGraphics is not kept; the next repaint of the form paints
                ' over it.
                d_graph = Me.CreateGraphics
                d_graph.DrawImage(m_img, 0, 0)

                d_graph.Dispose()
                m_img.Dispose()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                stmBLOBData.Close()
                f.Close()
            End Try

        End With
    End Sub
#End Region 'cmdReadFile_Click

#Region " cmdNavFirstAccelerator_Click, cmdNavPreviousAccelerator_Click, cmdNavNextAccelerator_Click, cmdNavLastAccelerator_Click "

    ''****************************************************************************************

    ''   Procedure:  cmdNavFirstAccelerator_Click()
    ''
    ''   Decription: Move to the first, previous, next or last record by performing
    ''               the click of the matching navigation button.
    ''   Parameters: cmdNavFirstAccelerator_Click.Click, cmdNavPreviousAccelerator_Click, cmdNavNextAccelerator_Click,
    ''               cmdNavLastAccelerator_Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from frmLCQ_Controls and modified.
    ''****************************************************************************************

    Private Sub cmdNavFirstAccelerator_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdNavFirstAccelerator.Click
        ' PerformClick goes through cmdNavFirst_Click, so the save-first check still runs. It does
        ' nothing while cmdNavFirst is disabled or hidden.
        cmdNavFirst.PerformClick()
    End Sub

    Private Sub cmdNavPreviousAccelerator_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdNavPreviousAccelerator.Click
        cmdNavPrev.PerformClick()
    End Sub

    Private Sub cmdNavNextAccelerator_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdNavNextAccelerator.Click
        cmdNavNext.PerformClick()
    End Sub

    Private Sub cmdNavLastAccelerator_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdNavLastAccelerator.Click
        cmdLast.PerformClick()
    End Sub
#End Region 'cmdNavFirstAccelerator_Click, cmdNavPreviousAccelerator_Click, cmdNavNextAccelerator_Click, cmdNavLastAccelerator_Click  

#Region " cmdOK_Click"

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdOK_Click()
    ''
    ''   Decription: Check the molecular formula and fill in the molecular weight.
    ''
    ''   Parameters: cmdOK Click
    ''
    ''   Returns:    None.
    ''
    ''   Date:           Modifications:
    ''   02/09/03        copied from UpdatepKa.vb, frmLCQ_Controls and modified.
    ''   03/06/03        Update comments and edit window layout and contols to
    ''                   improve efficiency (PCR 6157).
    ''****************************************************************************************
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdOK.Click
        With Me
            ' An empty formula leaves both the formula and weight boxes untouched.
            If .txtMolFormula.Text.Length = 0 Then Exit Sub

            Dim MF As String, MW As String
            ' The formula goes through MolControl and is read back, so the box receives the
            ' control's form of the formula.
            .MolControl.MolecularFormula = .txtMolFormula.Text
            MF = .MolControl.MolecularFormula
            MW = .MolControl.MolecularWeight

            ' A weight text of exactly "0.1" is taken as a failed parse. The compare is on the
            ' string, and in that case neither box is changed.
            If MW = "0.1" Then
                MessageBox.Show("The molecular formula has errors.", _
                "pKaView", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                .txtMolFormula.Text = MF
                ' Writing the weight fires txtMoleWeight_TextChanged, which marks the record
                ' changed.
                .txtMoleWeight.Text = MW

                ' Ambiguity is only reported; the interpreted formula and weight have already been
                ' written.
                If .MolControl.MFAmbiguity Then
                    MessageBox.Show(("The molecular formula contains the following " & _
                                    "ambiguities:" & vbCr & vbCr & _
                                .MolControl.AAInterpretationString & vbCr & _
                                "Insure that the molecular formula is what you intended."), _
                                "Ciara", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If
        End With
    End Sub
#End Region 'cmdOK_Click

#Region " cmdShowGrids_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  cmdShowGrids_Click()
    ''               Subroutine SetGridFormat.vb:  calls subroutines:
    ''                   SetGridFormat_General(DataGrid DataGrd)
    ''
    ''   Decription: If the Show Data Grids button is clicked while the grids are hidden,
    ''               show the find and pKa grids and enlarge the form; otherwise hide the
    ''               find grid and shrink the form.  The button text switches between
    ''               "Show" and "Hide".
    ''
    ''   Parameters: cmdShowGrids Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        copied from UpdatepKa.vb and modified.
    ''   06/19/03        Create label above pKa and Find grid to identify each grid.
    ''****************************************************************************************

    Private Sub cmdShowGrids_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdShowGrids.Click

        ' The shown or hidden state lives in the button caption, so this text must match the
        ' caption set below character for character.
        If cmdShowGrids.Text = "&Show pKa and Find Data Grids" Then
            cmdShowGrids.Text = "&Hide pKa and Find Data Grids"

            grdFilter.Visible = True
            SetGridFormat_General(grdFilter)

            ' With no filter rows, the grid keeps its previous DataSource.
            If dsFilter.Name.Rows.Count > 0 Then
                grdFilter.DataSource = dsFilter.Name
            End If

            ' When shown, the grid sits at 630 in a 776-high form. When hidden, it moves to 800,
            ' below the 670-high form, so it is out of view although its Visible stays True.
            grdpKa.Top = 630
            Me.Height = 776
            grdpKa.Visible = True
        Else
            cmdShowGrids.Text = "&Show pKa and Find Data Grids"
            grdpKa.Top = 800
            Me.Height = 670
            grdFilter.Visible = False
        End If

    End Sub
#End Region 'cmdShowGrids_Click

#Region "  Add and Navigational Button and Tool bar Menus Control Procedures "

#Region " EnableAdd_NavButtons "

    ''****************************************************************************************
    ''
    ''   Procedure:  EnableAdd_NavButtons()
    ''
    ''   Decription: Enable the Add and Navigate Tool Bar buttons by turning turning them
    ''               back on after clicking cmdAdd_Click(), cmdUpdate_Click() or turning on
    ''               AddMode = True
    ''   Parameters: None
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        copied from UpdatepKa.vb and modified.
    ''   06/16/03        Created by changing name and Moving of EnableEdit code into
    ''                   this procedure.  Turn on Add and Navigation  tool bar buttons
    ''                   and navigations menu selections
    ''****************************************************************************************

    Private Sub EnableAdd_NavButtonsMenus()

        ' Turn on Add and Navigation tool bar small
        ' left of editing controls.
        cmdNavAccMoveFirst.Enabled = True
        cmdNavAccMoveLast.Enabled = True
        cmdNavAccMoveNext.Enabled = True
        cmdNavAccMovePrevious.Enabled = True

        ' Turn on navigational menus

        mnsRepositionMoveFirst.Enabled = True
        mnsRepositionMoveLast.Enabled = True
        mnsRepositionMoveNext.Enabled = True
        mnsRepositionMovePrevious.Enabled = True
        ' AddMode is cleared here as well, so every caller leaves add mode.
        AddMode = False
        cmdDelete.Enabled = True
        ' Only mnsEditAdd comes back here. cmdAdd, cmdRestore and the Restore and Delete menu
        ' items turned off by DisableAdd_NavButtonsMenus stay as they are; entering edit mode in
        ' cmdEdit_Click turns cmdAdd and those two menu items back on.
        mnsEditAdd.Visible = True
    End Sub
#End Region 'EnableAdd_NavButtons Sub

#Region " DisableAdd_NavButtons "

    ''****************************************************************************************
    ''
    ''   Procedure:  DisableAdd_NavButtonsMenus()
    ''
    ''   Decription: Disable the Add and Navigate buttons and menus while a new record
    ''               is being added.
    ''   Parameters: Private
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        copied from UpdatepKa.vb and modified.
    ''   06/16/03        Moved code for Enabling Add Update and Cancel Tool Bar buttons
    ''                   to separate procedure.
    ''****************************************************************************************
    Private Sub DisableAdd_NavButtonsMenus()

        ' Disable Add and Navigation tool bar 
        ' small window buttons.  These were enabled in the "EnableAdd_NavButtonsMenus()"
        ' call.
        cmdNavAccMoveFirst.Enabled = False
        cmdNavAccMoveLast.Enabled = False
        cmdNavAccMoveNext.Enabled = False
        cmdNavAccMovePrevious.Enabled = False

        ' Disable navigational menus
        ' These were activated in the "EnableAdd_NavButtonsMenus()" call.

        mnsRepositionMoveFirst.Enabled = False
        mnsRepositionMoveLast.Enabled = False
        mnsRepositionMoveNext.Enabled = False
        mnsRepositionMovePrevious.Enabled = False

        ' AddMode is set True here and False in EnableAdd_NavButtonsMenus. The two calls have to
        ' be paired for AddMode to track an open new row.
        AddMode = True
        cmdAdd.Enabled = False
        cmdRestore.Enabled = False
        cmdDelete.Enabled = False

        mnsEditAdd.Visible = False
        mnsEditRestoreCurrent.Visible = False
        mnsEditDelete.Visible = False

    End Sub
#End Region 'DisableAdd_NavButtons Sub

#End Region  'Add and Navigational Button and Tool bar Menus Control Procedures 

#Region " File Menu click Methods "

#Region " mnFileExit_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  FileExit()
    ''
    ''   Decription: Close the application.
    ''   Parameters: cmdExit.Click
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        copied from UpdatepKa.vb and modified.
    ''****************************************************************************************
    Private Sub mnFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdExit.Click
        CloseApplication()
    End Sub
#End Region 'mnFileExit_Click 

#Region " mnSwitchUserDev_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  mnSwitchUserDev_Click()
    ''
    ''   Decription: Options to switch between developer and user Modes. in Developer mode,
    ''               (mnsFileSwitchToUser.text = "Switch to User") the user gains the access
    ''               to the delete record and restore curren record in the edit menu.
    ''
    ''   Parameters: mnsFileSwitchToUser.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from clsclCCDAcq32.vb
    ''   07/11/03        Chnaged switch from developer mode to all users/programmers.
    ''   4/17/07         DeveloperString = DeveloperStringUser - User
    ''                                   = DeveloperStringDeveloper - Developer
    ''****************************************************************************************
    Private Sub mnSwitchUserDev_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The mode is read from the menu caption, so both captions must stay exactly as written
        ' here.
        If mnsFileSwitchToUser.Text = "Switch to User" Then
            mnsFileSwitchToUser.Text = "Switch to Developer"
            DeveloperString = DeveloperStringUser
            Me.Text = "pKaView " & DeveloperString
        Else
            mnsFileSwitchToUser.Text = "Switch to User"
            DeveloperString = DeveloperStringDeveloper
            Me.Text = "pKaView " & DeveloperString
        End If
    End Sub
#End Region 'mnSwitchUserDev_Click

#End Region 'FILE MENU ITEMS

#Region " Copy Text to Clipboard "

#Region " mnCopy_Click "

    ''****************************************************************************************
    ''
    ''   Procedure:  mnCopy_Click()
    ''
    ''   Decription: Copy a section of text from a valid textbox
    ''
    ''   Parameters: mnCopy.Click
    ''
    ''   Returns:    None
    ''
    ''   Date:           Modifications:
    ''   02/09/03        Copied from clsclCCDAcq32.vb
    ''   3/14/2005       added capability to copy structure images and show text
    ''                   form all four possible combiniation in which the activecontrol
    ''                   can be Text of Selected Text and as a textbox or the combo box.
    ''****************************************************************************************

    Private Sub mnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The full type name is compared, so only exact PictureBox, TextBox and ComboBox
            ' instances match. Controls derived from these types fall through and nothing is
            ' copied.
            If Me.ActiveControl.GetType().ToString = "System.Windows.Forms.PictureBox" Then
                ' A PictureBox with no image throws here; the Catch shows the message and nothing
                ' is copied.
                If DirectCast(Me.ActiveControl, PictureBox).Image.GetType().Name = "Bitmap" Then
                    ' The True argument keeps the data on the clipboard after the application
                    ' exits.
                    Clipboard.SetDataObject(DirectCast(Me.ActiveControl, PictureBox).Image, True)

                ElseIf DirectCast(Me.ActiveControl, PictureBox).Image.GetType().Name = "Metafile" Then
                    Dim jnk As Metafile = DirectCast(DirectCast(Me.ActiveControl, PictureBox).Image, Metafile)
                    ' A clone is passed, so the Metafile shown in the picture box is not the
                    ' instance handed to the clipboard helper.
                    Dim Mtf As Metafile = DirectCast(jnk.Clone, Metafile)
                    ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, Mtf)

                End If
            ElseIf Me.ActiveControl.GetType().ToString = "System.Windows.Forms.TextBox" Then
                Dim strSelection As String = DirectCast(Me.ActiveControl, TextBox).SelectedText
                If strSelection = "" Then   'Copy everything if no text is selected
                    Clipboard.SetDataObject(DirectCast(Me.ActiveControl, TextBox).Text, True)
                Else    'otherwise, only copy the selected text
                    Clipboard.SetDataObject(strSelection, True)
                End If
            ElseIf Me.ActiveControl.GetType().ToString = "System.Windows.Forms.ComboBox" Then
                Dim strSelection As String = DirectCast(Me.ActiveControl, ComboBox).SelectedText
                If strSelection = "" Then   'Copy everything if no text is selected
                    Clipboard.SetDataObject(DirectCast(Me.ActiveControl, ComboBox).Text, True)
                Else    'otherwise, only copy the selected text
                    Clipboard.SetDataObject(strSelection, True)
                End If
            End If
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub
#End Region 'mnCopy_Click

#End Region 'Copy Text to Clipboard

End Class 'cls DataControl
