' Handles this form's clipboard pasting, its menu items, its structure pictures, restoring one
' record from the database, and name or formula searches, working against the form's bound
' `objds_pKa` dataset. Menu items mostly forward to the form's buttons with `PerformClick`, so
' each action's logic lives in the button handler. Paste, delete and restore write into the `Name`
' row at the current binding position and set `blDataChanged` or `blRestoringCurrentRecord` for
' the rest of the form. `FilterDataSet` is the common loader: restore and find both build a `Name`
' query and a `pKa` query and receive a fresh `ds_pKa`. Focus events draw or erase a rectangle
' around the focused picture box or list pair, straight onto the form's surface.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports System.Windows.Forms
#End Region

Partial Public Class DataControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the paste kind from the full type name of the active control, so only an exact
    ''' `TextBox`, `ComboBox` or `PictureBox` matches; a subclass falls through and nothing is
    ''' pasted. Text controls get the clipboard text in place of their selection. A picture box
    ''' tries bitmap, then enhanced metafile, then old-style metafile, so when the clipboard offers
    ''' several formats the bitmap wins.
    ''' </summary>
    Private Sub mnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim data As IDataObject
            Dim dataBmp As IDataObject

            'If the current control is a text entry box then attempt to paste a string (text) to 
            'the currently selected item
            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                data = Clipboard.GetDataObject
                DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).SelectedText = _
                                     CStr(data.GetData(DataFormats.Text))
            Else
                'insert data into comboboxes
                If Me.ActiveControl.GetType.ToString() = "System.Windows.Forms.ComboBox" Then
                    dataBmp = Clipboard.GetDataObject
                    DirectCast(Me.ActiveControl, System.Windows.Forms.ComboBox).SelectedText = _
                                         CStr(dataBmp.GetData(DataFormats.Text))
                Else
                    ' Every picture branch checks its format with `GetDataPresent` before reading
                    ' it, so an unsupported clipboard object reaches the "No picture data" message
                    ' rather than an exception.
                    If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                        'if the data in the clipboard is a bitmap, then display it:
                        If Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap) Then
                            ' After the image is replaced, the outline is redrawn because the
                            ' image change does not repaint the rectangle drawn on the form.
                            DirectCast(System.Windows.Forms.Form.ActiveForm.ActiveControl, PictureBox).Image = _
                                                    Clipboard.GetDataObject().GetData(DataFormats.Bitmap)
                            blDataChanged = True
                            Draw_pKaListBox(True, Me.ActiveControl)
                        Else
                            'if the data in the clipboard is an enhanced metafile, then display it:
                            If Clipboard.GetDataObject().GetDataPresent(DataFormats.EnhancedMetafile) Then
                                Try
                                    ' An enhanced metafile is only pasted while
                                    ' `StructureEditable` is set; otherwise this branch silently
                                    ' does nothing and `blDataChanged` stays unchanged.
                                    If StructureEditable Then
                                        Dim objMetafile As Imaging.Metafile
                                        blDataChanged = True
                                        objMetafile = _
                                            ClipboardMetafileHelper.GetEnhMetaFileFromClipboard _
                                            (DirectCast(Me.ActiveControl, PictureBox).Handle)
                                        DirectCast(Me.ActiveControl, PictureBox).Image = objMetafile
                                        Draw_pKaListBox(True, Me.ActiveControl)
                                    End If
                                Catch
                                    ' Failures are reported here rather than in the outer handler,
                                    ' so a bad metafile shows a format-specific message.
                                    MsgBox(Err.Description + vbCrLf + _
                                        "The current clipboard object cannot be pasted as a Metafile.")
                                End Try

                            Else
                                'if the data in the clipboard is an old Metafile, then display it:
                                If Clipboard.GetDataObject().GetDataPresent(DataFormats.MetafilePict) Then
                                    ' `GetData` with `True` allows the clipboard to convert to the
                                    ' requested format, and the result is cast to `Metafile`.
                                    DirectCast(System.Windows.Forms.Form.ActiveForm.ActiveControl, PictureBox).Image = _
                                        CType(Clipboard.GetDataObject().GetData _
                                            (DataFormats.MetafilePict, True), Metafile)
                                Else
                                    MsgBox("No picture data found in clipboard!")
                                    Exit Sub
                                End If 'If Clipboard.GetDataObject().GetDataPresent(DataFormats.MetafilePict)
                            End If 'If Clipboard.GetDataObject().GetDataPresent(DataFormats.EnhancedMetafile)
                        End If 'If Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap)
                    End If 'If Me.ActiveControl.GetType.ToString
                End If
            End If

        Catch
            ' Any other failure is reported with the name of the active control, which tells which
            ' kind of paste was attempted.
            MsgBox(System.Windows.Forms.Form.ActiveForm.ActiveControl.Name + _
            " " + Err.Description)

        End Try

    End Sub

    ''' <summary>
    ''' This and the following menu handlers only click the matching form button, so enabling,
    ''' disabling or changing a button's logic also governs its menu item.
    ''' </summary>
    Private Sub mnEditEditRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdEdit.PerformClick()
    End Sub

    Private Sub mnEditUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdUpdate.PerformClick()
    End Sub

    Private Sub mnEditAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdAdd.PerformClick()
    End Sub

    Private Sub mnEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdDelete.PerformClick()
    End Sub

    Private Sub mnEditCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdCancel.PerformClick()
    End Sub

    Private Sub mnEditCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdCancelAll.PerformClick()
    End Sub

    Private Sub mnEditAdd_pKaValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdAdd_pKaValue.PerformClick()
    End Sub

    Private Sub mnEditDelete_pKaValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdDelete_pKavalue.PerformClick()
    End Sub

    Private Sub mnEditPasteBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' As with a metafile, nothing is pasted unless the clipboard holds the format.
            If Not Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap) Then Exit Sub
            ' The target is the active control of the active form, which must be a `PictureBox` or
            ' the cast throws into the `Catch` below.
            DirectCast(System.Windows.Forms.Form.ActiveForm.ActiveControl, PictureBox).Image = _
                                CType(Clipboard.GetDataObject().GetData(DataFormats.Bitmap), Image)
            Draw_pKaListBox(True, Me.ActiveControl)
            blDataChanged = True
        Catch
            MsgBox(Err.Description + vbCrLf + _
            "The current clipboard object cannot be pasted as a Bitmap.")
        End Try
    End Sub

    Private Sub mnEditPasteMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Nothing is pasted unless StructureEditable is set, the clipboard opens and format 14
            ' is present. The Metafile is a copy of the clipboard's, deleted when it is disposed.
            If StructureEditable Then
                ' The handle passed to the helper here is the form's, while the general paste
                ' passes the picture box's handle.
                Dim objMetafile As Imaging.Metafile = ClipboardMetafileHelper.GetEnhMetaFileFromClipboard(Me.Handle)
                If objMetafile IsNot Nothing Then
                    DirectCast(System.Windows.Forms.Form.ActiveForm.ActiveControl, PictureBox).Image = _
                        objMetafile
                    Draw_pKaListBox(True, Me.ActiveControl)
                    blDataChanged = True
                End If
            End If
        Catch
            MsgBox(Err.Description + vbCrLf + _
            "The current clipboard object cannot be pasted as a Metafile.")

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the current `Name` record and its `pKa` rows from the database and writes them back
    ''' into `objds_pKa`, discarding the user's unsaved edits to that record.
    ''' `blRestoringCurrentRecord` is raised for the whole operation and lowered after the `Try`,
    ''' which runs even when an error is caught. Other handlers can therefore tell restore-driven
    ''' changes from user edits.
    ''' </summary>
    Private Sub mnEditRestoreCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles cmdRestore.Click

        Dim intFindingPosition As Integer 'this is the current position in dsSaved1.Name DataSet
        Dim command As OleDbCommand
        Dim command2 As OleDbCommand
        Dim dsTempData As DataSet
        Dim intNumOfRowspKaTempGrid As Integer
        Dim drFoundSavedDSRecord As DataRow
        Dim intRowNumber As Integer
        Dim intCount As Integer
        Dim strSQLCommand As String
        Try
            ' Raised before any control or row is touched, so change events fired during the
            ' restore can see it.
            blRestoringCurrentRecord = True

            'get the index number of the datarow of the current position of objds_pKa DataSet
            intFindingPosition = Me.BindingContext(objds_pKa, "Name").Position

            'Find the current position of objds_pKa in DsSaved1 DataSet
            'Note: objds_pKa can be modified by the user but DsSaved1 is the original state 
            drFoundSavedDSRecord = FindCurrentRowSaveDB(intFindingPosition)

            ' Create the Command objects
            command = New OleDbCommand
            command2 = New OleDbCommand


            ' The record is located through `DsSaved1` by `Name_ID`. If `FindCurrentRowSaveDB`
            ' returns `Nothing`, indexing it here throws and the `Catch` shows the error before
            ' anything is changed.
            strSQLCommand = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name" & _
            " WHERE Name_ID = ?"
            ' This also replaces `OleDbDataAdapter1`'s `SelectCommand`; the actual fill uses the
            ' separate adapters built inside `FilterDataSet`.
            command = New OleDbCommand(strSQLCommand, OleDbConnection4)
            command.Parameters.AddWithValue("Name_ID", drFoundSavedDSRecord("Name_ID"))
            OleDbDataAdapter1.SelectCommand = command
            command.CommandType = CommandType.Text
            strSQLCommand = "SELECT Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent" & _
                             " FROM pKa" & _
                             " WHERE Name_ID = ?" & _
                             " ORDER BY pKa_No"
            command2 = New OleDbCommand(strSQLCommand, OleDbConnection4)
            command2.Parameters.AddWithValue("Name_ID", drFoundSavedDSRecord("Name_ID"))
            ' Both queries are limited to the same `Name_ID`, so `dsTempData` holds the single
            ' `Name` row and its `pKa` rows in `pKa_No` order.
            dsTempData = FilterDataSet(command, command2)

            'Use same procedure in FormLoad() to bind data from dsTempData to controls
            '==================================================================
            'Text boxes
            RestoreCurrentValue("CompoundName", Me.txtCompoundName, _
                                    intFindingPosition, dsTempData, False)
            RestoreCurrentValue("CompoundAlphaName", Me.txtCompoundAlphaName, _
                                    intFindingPosition, dsTempData, False)
            RestoreCurrentValue("MoleWeight", Me.txtMoleWeight, intFindingPosition, dsTempData, False)
            RestoreCurrentValue("Name_ID", Me.txtName_ID, intFindingPosition, dsTempData, False)
            RestoreCurrentValue("MolFormula", Me.txtMolFormula, intFindingPosition, dsTempData, False)
            RestoreCurrentValue("ValueSuppliedBy", Me.txtValueSuppliedBy, intFindingPosition, dsTempData, True)

            'Picture boxes
            '=============
            DisplayStructure(Me.picStructure, "StructureCompound", dsTempData, True)
            DisplayStructure(Me.picAcidStructure, "StructureAcid", dsTempData, True)
            DisplayStructure(Me.picBaseStructure, "StructureBase", dsTempData, True)

            'redraw the highlighted border around the picture box
            '-----------------------------------------------------
            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                Draw_pKaListBox(True, Me.ActiveControl)
            End If

            'clear the rows in relation objds_pKa("Name.rlnName_pKa")
            '***************************************************************
            'get number of rows in relation pKa relating objds_pKa to number
            intNumOfRowspKaTempGrid = Me.BindingContext(objds_pKa, "Name.rlnName_pKa").Count

            'delete all of the rows in objds_pKa relation
            If intNumOfRowspKaTempGrid > 0 Then
                ' Rows are removed from the last position down to 0, so each removal leaves the
                ' remaining lower positions valid; with 3 rows the positions removed are 2, 1, 0.
                For intRowNumber = intNumOfRowspKaTempGrid To 1 Step -1
                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").Position = intRowNumber - 1
                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").RemoveAt _
                        (Me.BindingContext(objds_pKa, "Name.rlnName_pKa").Position)
                Next
            End If

            'copy the rows from dsTempData(pKa) to objds_pKa(pKa)
            '------------------------------------------------------
            'get number of rows in relation pKa relating dsTempData to number
            'Finds number of records that need to be copied
            intNumOfRowspKaTempGrid = Me.BindingContext(dsTempData, "Name.rlnName_pKa").Count

            If intNumOfRowspKaTempGrid > 0 Then

                ' Each pass copies the current child row of `dsTempData` into a new child row of
                ' `objds_pKa`, then advances the `dsTempData` position by one. Three temp rows
                ' therefore produce three new rows in `pKa_No` order.
                For intCount = 1 To intNumOfRowspKaTempGrid
                    ' Commits the row added on the previous pass before `AddNew` starts the next
                    ' one; without it the earlier new row would still be pending.
                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()
                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").AddNew()
                    ' The key fields are written straight into the new row. Value, solvent and
                    ' reference are written into the text boxes instead, with null shown as an
                    ' empty string.
                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").Current("pKa_No") = _
                    Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("pKa_No")

                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").Current("Name_ID") = _
                    Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("Name_ID")

                    Me.BindingContext(objds_pKa, "Name.rlnName_pKa").Current("pKa_ID") = _
                    Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("pKa_ID")

                    If IsDBNull(Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("pKa_Value")) Then
                        Me.txt_pKaValue.Text = ""
                    Else
                        Me.txt_pKaValue.Text = _
                        Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("pKa_Value")
                    End If

                    If IsDBNull(Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("Solvent")) Then
                        Me.txtSolvent.Text = ""
                    Else
                        Me.txtSolvent.Text = _
                        Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("Solvent")
                    End If

                    If IsDBNull(Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("Reference")) Then
                        Me.txtRef.Text = ""
                    Else
                        Me.txtRef.Text = _
                        Me.BindingContext(dsTempData, "Name.rlnName_pKa").Current("Reference")
                    End If

                    ' Without this step every new row would be filled from the first `pKa` row of
                    ' `dsTempData`.
                    Me.BindingContext(dsTempData, "Name.rlnName_pKa").Position += 1

                Next intCount

                ' Commits the last added row, which no later `AddNew` would otherwise end.
                Me.BindingContext(objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()

            End If

        Catch
            MsgBox("Error Number: " & Err.Number & vbCrLf & "Error: " & Err.Description)
        End Try
        blRestoringCurrentRecord = False

    End Sub

    Private Sub mnContExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnsFileExit.PerformClick()
    End Sub

    Private Sub mnContRestoreWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub mnContEditRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.cmdEdit.PerformClick()
    End Sub

    Private Sub mnContExitEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdEdit.PerformClick()
    End Sub

    ''' <summary>
    ''' Flips the check mark of the system-tray menu item on each click.
    ''' </summary>
    Private Sub mnFileShowInSysTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If mnsFileShowInSystemTray.Checked Then
            mnsFileShowInSystemTray.Checked = False
        Else
            mnsFileShowInSystemTray.Checked = True
        End If

    End Sub

    Private Sub mnAboutpKaView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SplashScreenControl(False)
    End Sub

    Private Sub PictureBoxFocus(ByVal GotFocus As Boolean)
        With Me
            If GotFocus Then
            Else
            End If
        End With
    End Sub

    ''' <summary>
    ''' The old image is disposed before the reference is dropped, releasing its resources. Setting
    ''' `Image` to `Nothing` keeps the box from painting a disposed image. An empty box is left as
    ''' it is.
    ''' </summary>
    Private Sub ClearPictureBox(ByVal PictureBoxControl As PictureBox)
        If PictureBoxControl.Image IsNot Nothing Then
            PictureBoxControl.Image.Dispose()
            PictureBoxControl.Image = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Draws a black rectangle on the form's own surface through `CreateGraphics`, lying `PenWidth`
    ''' outside the control on each side. Because nothing is kept, a repaint of the form erases it,
    ''' which is why callers draw it again after changing images. Passing `False` clears the entire
    ''' form surface to the back colour, not only this control's rectangle.
    ''' </summary>
    Private Sub Draw_pKaListBox(ByVal ControlGotFocus As Boolean, ByVal CurrentControl As Control)

        Dim g As Graphics
        g = Me.CreateGraphics()
        Dim PenWidth, Hei_ght, Wid_th, Le_ft, Top_ As Integer

        ' For a control at `Left` 100, `Top` 50, `Width` 200 and `Height` 80 the rectangle is (95,
        ' 45, 210, 90): the width is the control width plus `2 * PenWidth`.
        If ControlGotFocus Then
            PenWidth = 5
            'Allow for pKa Number drawing:
            If CurrentControl Is lst_pKa Or CurrentControl Is lstHNumber Then
                Le_ft = lstHNumber.Left - PenWidth
                Top_ = lstHNumber.Top - PenWidth
                Wid_th = lst_pKa.Left + lst_pKa.Width + PenWidth - Le_ft
                Hei_ght = lst_pKa.Height + 2 * PenWidth
                g.DrawRectangle(Pens.Black, New Rectangle(Le_ft, Top_, Wid_th, Hei_ght))
            Else
                'do not include Pka_No section:
                Le_ft = CurrentControl.Left - PenWidth
                Top_ = CurrentControl.Top - PenWidth
                Wid_th = CurrentControl.Left + CurrentControl.Width + PenWidth - Le_ft
                Hei_ght = CurrentControl.Height + 2 * PenWidth
                g.DrawRectangle(Pens.Black, New Rectangle(Le_ft, Top_, Wid_th, Hei_ght))
            End If
        Else
            'remove the highlighted border
            g.Clear(Me.BackColor)
        End If
        ' The `Graphics` from `CreateGraphics` is released on every path, since it is created anew
        ' on each call.
        g.Dispose()

    End Sub


    ''' <summary>
    ''' Redraws the outline for whichever of the three structure boxes has focus, checked in a fixed
    ''' order; nothing is drawn when none is focused.
    ''' </summary>
    Private Sub RefreshPictureBoxOutline()
        With Me
            If .picStructure.Focused Then
                Draw_pKaListBox(True, .picStructure)
            ElseIf .picAcidStructure.Focused Then
                Draw_pKaListBox(True, .picAcidStructure)
            ElseIf .picBaseStructure.Focused Then
                Draw_pKaListBox(True, .picBaseStructure)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Loads the image bytes of one structure column from the `Name` row at the current binding
    ''' position of the given dataset. Both values of `RestoreCurrentRecord` take the row the same
    ''' way, through `NameRowAt`. A null column empties the box.
    ''' </summary>
    Private Sub DisplayStructure _
     (ByVal StrPictureBox As PictureBox, ByVal StrFieldName As String, ByVal dsTempDataSet As ds_pKa, Optional ByVal RestoreCurrentRecord As Boolean = False)
        Dim CurrentDataRow As DataRow
        Dim intCurRowNumber As Integer
        Dim blColOfData() As Byte
        Dim stmData As MemoryStream

        With Me
            'When the current record is restored a different popDatarow assignment is required
            intCurRowNumber = .BindingContext(dsTempDataSet, "Name").Position
            If RestoreCurrentRecord Then
                CurrentDataRow = .NameRowAt(dsTempDataSet, intCurRowNumber)
            Else
                CurrentDataRow = .NameRowAt(dsTempDataSet, intCurRowNumber)
            End If

            Try
                ' The column value is cast to `Byte()`, so the column must hold the raw image
                ' bytes; anything else throws into the `Catch`.
                If Not IsDBNull(CurrentDataRow(StrFieldName)) Then
                    blColOfData = CType(CurrentDataRow(StrFieldName), Byte())
                Else
                    ClearPictureBox(StrPictureBox)
                    Exit Sub
                End If
                If Not CurrentDataRow.IsNull(StrFieldName) Then

                    ' The bytes are decoded with `Bitmap.FromStream` into any image format GDI+
                    ' can read. The stream is not closed here, because such an image may still
                    ' need its stream after loading.
                    stmData = New MemoryStream(blColOfData)
                    StrPictureBox.Image = Bitmap.FromStream(stmData)
                End If

            Catch
                ' The box is emptied rather than left showing another record's picture. Error
                ' number 5 is ignored without a message; any other error is shown.
                ClearPictureBox(StrPictureBox)
                If Err.Number <> 5 Then
                    MsgBox("DisplayStructure Routine, Error: " & Err.Number & " " & Err.Description)
                End If

            Finally
            End Try

        End With
    End Sub


    ''' <summary>
    ''' Clicking a structure box gives it focus so the focus handlers below can draw or erase its
    ''' outline; each box has the same three handlers.
    ''' </summary>
    Private Sub picStructure_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles picStructure.GotFocus

        Draw_pKaListBox(True, Me.picStructure)
        PictureBoxFocus(True)
    End Sub

    Private Sub picStructure_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles picStructure.LostFocus

        Draw_pKaListBox(False, Me.picStructure)
        PictureBoxFocus(False)
    End Sub

    Private Sub picStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles picStructure.Click
        picStructure.Focus()
    End Sub

    Private Sub picBaseStructure_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles picBaseStructure.GotFocus

        Draw_pKaListBox(True, Me.picBaseStructure)

        PictureBoxFocus(True)
    End Sub

    Private Sub picBaseStructure_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles picBaseStructure.LostFocus

        Draw_pKaListBox(False, Me.picBaseStructure)
        PictureBoxFocus(False)
    End Sub

    Private Sub picBaseStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles picBaseStructure.Click
        picBaseStructure.Focus()
    End Sub

    Private Sub picAcidStructure_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles picAcidStructure.LostFocus

        Draw_pKaListBox(False, Me.picAcidStructure)
        PictureBoxFocus(False)
    End Sub

    Private Sub picAcidStructure_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles picAcidStructure.GotFocus

        Draw_pKaListBox(True, Me.picAcidStructure)
        PictureBoxFocus(True)
    End Sub

    Private Sub picAcidStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles picAcidStructure.Click
        picAcidStructure.Focus()
    End Sub

    Private Sub lst_pKa_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles lst_pKa.GotFocus
        Draw_pKaListBox(True, lst_pKa)
    End Sub

    Private Sub lst_pKa_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles lst_pKa.LostFocus
        Draw_pKaListBox(False, lst_pKa)
    End Sub

    ''' <summary>
    ''' Both list handlers pass `lst_pKa`, and `Draw_pKaListBox` outlines the two lists together for
    ''' either one.
    ''' </summary>
    Private Sub lstHNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles lstHNumber.GotFocus
        Draw_pKaListBox(True, lst_pKa)
    End Sub

    Private Sub lstHNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles lstHNumber.LostFocus
        Draw_pKaListBox(False, lst_pKa)
    End Sub

    Private Sub txt_pKaValue_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                            Handles txt_pKaValue.LostFocus
        If EditMode Then
        End If
    End Sub

    ''' <summary>
    ''' Any change to the bound `Name_ID` text, including one made by navigation or restore, runs
    ''' the position-change refresh.
    ''' </summary>
    Private Sub txtName_ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtName_ID.TextChanged

        Me.objds_pKa_PositionChanged()
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub DataControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                    Handles Me.KeyDown
        'This method will clear the current picturebox if it has the focus and the DELETE
        'key is pressed.
        Dim intRowPosition As Integer
        'conditions: Edit mode and active control is a picturebox
        If e.KeyCode = Keys.Delete Then

            ' Delete only acts while the edit button's caption is not "&Edit Record", and only on
            ' a picture box.
            If Not cmdEdit.Text = "&Edit Record" Then
                intRowPosition = Me.BindingContext(objds_pKa, "Name").Position
                If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                    ' The image reference is dropped without `Dispose`, then the matching column
                    ' of the current `Name` row is set to null. Once the row is saved, the picture
                    ' stays removed.
                    DirectCast(Me.ActiveControl, PictureBox).Image = Nothing
                    ' The column name comes from ReturnPictureBoxFieldName; only the three
                    ' structure boxes map to a column. With no record there is no row to empty.
                    If intRowPosition >= 0 Then NameRowAt(objds_pKa, intRowPosition) _
                            ((ReturnPictureBoxFieldName(DirectCast(Me.ActiveControl, PictureBox)))) = DBNull.Value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a structure picture box to its `Name` column by comparing control names. Any other box
    ''' gives `Nothing`.
    ''' </summary>
    Private Function ReturnPictureBoxFieldName(ByVal PicBox As PictureBox) As String

        Try
            ReturnPictureBoxFieldName = Nothing
            If PicBox.Name = Me.picStructure.Name Then
                ReturnPictureBoxFieldName = "StructureCompound"
            ElseIf PicBox.Name = Me.picAcidStructure.Name Then
                ReturnPictureBoxFieldName = "StructureAcid"
            ElseIf PicBox.Name = Me.picBaseStructure.Name Then
                ReturnPictureBoxFieldName = "StructureBase"
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & Err.Number & "  " & ex.Message)
            ReturnPictureBoxFieldName = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads `Name_ID` from the `objds_pKa` row at the given binding position. It then looks that
    ''' id up with `Rows.Find`, which searches `DsSaved1.Name` by its primary key and returns
    ''' `Nothing` when no row has that key.
    ''' </summary>
    Private Function FindCurrentRowSaveDB(ByVal intCurrentRow As Integer) As DataRow
        Dim rowFind As DataRow
        Dim NameID As Integer


        ' Obtain the Name_ID number of the current record
        ' ==============
        With Me
            ' The binding position indexes the rows the form shows.
            NameID = CType(.NameRowAt(.objds_pKa, intCurrentRow)("Name_ID"), Int32)

            'Find current record in DsSaved1 DataSet
            rowFind = .DsSaved1.Name.Rows.Find(NameID)

        End With

        Return rowFind

    End Function

    ''' <summary>
    ''' Runs a find against the `Name` table and fills `cboFind` with the matches, sorted by
    ''' `CompoundAlphaName`, then shows the first match through `cboFind_SelectedIndexChanged`.
    ''' </summary>
    Private Sub cmdFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles cmdFilter.Click
        Dim commandNames, command2pKas As OleDbCommand
        Dim strName, strSQLCommand As String
        Dim sName2Find As String
        ' Create the Command objects
        commandNames = New OleDbCommand
        command2pKas = New OleDbCommand

        'Check to see whether the Find Name or Find MolFormula radio button is selected:
        If opFindName.Checked Then
            ' The name search wraps the text in `%`, so "acet" becomes "%acet%" and matches
            ' anywhere within either name column.
            strName = txtFindName.Text
            strName = "%" + strName + "%"
            strSQLCommand = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name" & _
            " WHERE CompoundName like ?" & _
            " OR CompoundAlphaName like ?" & _
            " ORDER BY CompoundAlphaName"
        Else
            ' The formula text gets no added `%`, so `LIKE` matches the whole value unless the
            ' user types wildcards. The same text is also compared with `CompoundAlphaName`.
            strName = txtFindMolFormula.Text
            strSQLCommand = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name" & _
            " WHERE MolFormula like ?" & _
            " OR CompoundAlphaName like ?" & _
            " ORDER BY CompoundAlphaName"
        End If


        ' OleDb parameters bind by position to the `?` marks, not by name, so the two
        ' `AddWithValue` calls must stay in the order of the placeholders.
        commandNames = New OleDbCommand(strSQLCommand, OleDbConnection3)
        commandNames.Parameters.AddWithValue("Find1", strName)
        commandNames.Parameters.AddWithValue("Find2", strName)
        OleDbDataAdapter1.SelectCommand = commandNames
        commandNames.CommandType = CommandType.Text

        ' This `pKa` query has no `WHERE`, so every `pKa` row is loaded, not only those of the
        ' found names.
        strSQLCommand = "SELECT Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent" & _
                     " FROM pKa" & _
                     " ORDER BY pKa_No"
        command2pKas = New OleDbCommand(strSQLCommand, OleDbConnection3)

        ' After a failed query FilterDataSet has shown its message and returns Nothing; the last
        ' find results stay.
        Dim dsFound As DataSet = FilterDataSet(commandNames, command2pKas)
        If dsFound Is Nothing Then Exit Sub
        dsFilter = dsFound

        ' With no matches, the find combo is unbound and only the label changes; the grid keeps
        ' its last source.
        If dsFilter.Name.Rows.Count > 0 Then
            'fix for not clearing all grids instead only lst_pKaNumber
            If cmdShowGrids.Text = "&Hide pKa and Find Data Grids" Then
                grdFilter.DataSource = dsFilter.Name
            End If
            cboFind.DataSource = dsFilter.Name


            ' `ToString` of a `DataColumn` gives its column name, used here as the combo's display
            ' member.
            sName2Find = dsFilter.Name.CompoundAlphaNameColumn.ToString

            cboFind.DisplayMember = sName2Find
            ' Picks the singular wording for one match. For 12 matches the label reads "Find List:
            ' 12 items found.".
            If dsFilter.Name.Rows.Count = 1 Then
                lblFindList.Text = "Find List: 1 item found."
            Else
                lblFindList.Text = "Find List: " + Trim(dsFilter.Name.Rows.Count) & " items found."
            End If
            ' Called directly because binding a new source may not raise `SelectedIndexChanged`
            ' for the first item.
            Call Me.cboFind_SelectedIndexChanged(Me, e)
        Else
            lblFindList.Text = "Find List: no items found."
            cboFind.DataSource = Nothing
        End If


    End Sub


    Private Sub cboFind_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                    Handles cboFind.SelectedIndexChanged

        Dim FoundIndex As Integer

        'this code allows the Find: combobox to access all the data in the tblNames data
        'table.  when the user enters a search query and the result is displayed in the
        'Find: combobox, the user selects an entry and this code then changes the cboName
        ' node's string to display all of the data that corresponds to the cboFind selected
        ' node.  This setup does not alter or modify the filters (i.e. listbox display)

        With Me

            ' `FindString` returns the first `cboName` item whose text starts with the find text,
            ' ignoring case, or -1. Setting `SelectedIndex` to -1 leaves `cboName` with no
            ' selection.
            FoundIndex = .cboName.FindString(.cboFind.Text)
            .cboName.SelectedIndex = FoundIndex
            'need to call this routine to display data in appropriate database
            .objds_pKa_PositionChanged()

        End With

    End Sub

    Private Sub opFindName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                        Handles opFindName.CheckedChanged
        'When the opFindName is checked then Find by name (CompoundName field plus CompoundAlphaName)
        'Or the user can use this radio button to find by molecular formula
        If opFindName.Checked Then
            txtFindMolFormula.Enabled = False
            txtFindName.Enabled = True
        Else
            txtFindMolFormula.Enabled = True
            txtFindName.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills a new `ds_pKa` from the two commands, `Name` first and `pKa` second, and returns it.
    ''' On any error it shows the message and returns `Nothing`, which callers must check.
    ''' </summary>
    Private Function FilterDataSet(ByVal cmd As OleDbCommand, ByVal cmd2 As OleDbCommand) As DataSet
        'This routine loads the DataSet based on the string provided by the Findstring method
        Dim FoundDataSet As New ds_pKa

        'make two datadapters one for the two sql strings
        Dim da As New OleDbDataAdapter(cmd)
        Dim da2 As New OleDbDataAdapter(cmd2)

        Try

            'empty the dataset
            FoundDataSet.Clear()
            FoundDataSet.Name.Clear()
            FoundDataSet.pKa.Clear()
            ' Constraint checks are off for the fill, so `pKa` rows whose `Name_ID` has no loaded
            ' `Name` row can be loaded without failing. The unfiltered `pKa` query in `cmdFilter`
            ' loads such rows.
            FoundDataSet.EnforceConstraints = False

            ' Each adapter opens and closes its command's connection itself when the connection is
            ' closed, so the fill order alone decides which table loads first.
            da.Fill(FoundDataSet.Name)
            da2.Fill(FoundDataSet.pKa)

            Return FoundDataSet


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)

            Return Nothing


        End Try

    End Function

End Class
