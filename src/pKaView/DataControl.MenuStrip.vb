' Handles the data form's menu strip. It switches the window title between user and developer
' modes, toggles a tray check mark, and copies or pastes text and pictures for whichever control
' has focus. It also forwards edit commands to the form's buttons, reloads the current record from
' the database and opens help. Copy and paste pick a branch from the full type name of
' ActiveControl. Metafiles go through ClipboardMetafileHelper rather than the Clipboard class.
' Restore keeps blRestoringCurrentRecord set while it rebuilds the bound pKa rows from a freshly
' loaded DataSet.
Imports System.Runtime.InteropServices

Partial Public Class DataControl
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Three origins for a record's values, stored as Short codes 0 to 2.
    ''' </summary>
    Public Enum ValueSuppliedBy As Short
        ValSuppliedBy_pKaView = 0
        ValSuppliedBy_User = 1
        ValSuppliedBy_pKaV_EditedByUser = 2
    End Enum

    Private Sub mnsFileSwitchToUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsFileSwitchToUser.Click
        ' The menu caption itself holds the current mode, so the comparison depends on this exact
        ' literal; changing the caption text anywhere else stops the toggle from working.
        If mnsFileSwitchToUser.Text = "Switch to User" Then
            mnsFileSwitchToUser.Text = "Switch to Developer"
            DeveloperString = DeveloperStringUser
            Me.Text = "pKaView " & Me.DeveloperString
        Else
            mnsFileSwitchToUser.Text = "Switch to User"
            DeveloperString = DeveloperStringDeveloper
            Me.Text = "pKaView " & Me.DeveloperString
        End If
    End Sub

    Private Sub mnsFileShowInSystemTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsFileShowInSystemTray.Click
        ' Only the check mark is flipped here; the Checked state is read elsewhere if at all.
        If mnsFileShowInSystemTray.Checked Then
            mnsFileShowInSystemTray.Checked = False
        Else
            mnsFileShowInSystemTray.Checked = True
        End If
    End Sub

    Private Sub mnsFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnsFileExit.Click
        CloseApplication()
    End Sub

    Private Sub mnsEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditCopy.Click
        Try
            Dim imf As System.Drawing.Imaging.Metafile
            Dim imf1 As System.Drawing.Imaging.Metafile
            Dim CopiedText As String
            Dim ComboText As String
            ' Dispatch is by exact type name, so controls derived from PictureBox, TextBox or
            ' ComboBox match no branch and nothing is copied. A null ActiveControl or a picture
            ' box without an image raises an error that the Catch shows as a message.
            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                ' Bitmaps go straight to the clipboard; passing True keeps the data there after
                ' the application exits.
                If CType(Me.ActiveControl, PictureBox).Image.GetType.Name = "Bitmap" Then
                    Clipboard.SetDataObject(CType(Me.ActiveControl, PictureBox).Image, True)
                Else
                    If CType(Me.ActiveControl, PictureBox).Image.GetType.Name = "Metafile" Then
                        imf1 = CType(CType(Me.ActiveControl, PictureBox).Image, System.Drawing.Imaging.Metafile)
                        ' A clone is handed to the helper so it works on its own copy rather than
                        ' the image still shown in the picture box.
                        imf = CType(imf1.Clone, System.Drawing.Imaging.Metafile)
                        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, imf)
                    End If
                End If
            ElseIf Me.ActiveControl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                CopiedText = CType(Me.ActiveControl, TextBox).SelectedText
                ' With no selection the whole text is copied; for example, "acetic acid" with
                ' nothing selected copies "acetic acid", while selecting "acid" copies only that
                ' word.
                If CopiedText = "" Then
                    Clipboard.SetDataObject(CType(Me.ActiveControl, TextBox).Text, True)
                Else
                    Clipboard.SetDataObject(CopiedText, True)
                End If
            ElseIf Me.ActiveControl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                ComboText = CType(Me.ActiveControl, ComboBox).SelectedText
                If ComboText = "" Then
                    Clipboard.SetDataObject(CType(Me.ActiveControl, ComboBox).Text, True)
                Else
                    Clipboard.SetDataObject(ComboText, True)
                End If
            End If
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub mnsEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditPaste.Click
        Try
            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                ' Assigning SelectedText replaces the selection, or inserts at the caret when
                ' nothing is selected; GetData returns Object and is converted to String
                ' implicitly.
                CType(Me.ActiveControl, TextBox).SelectedText = Clipboard.GetDataObject().GetData(DataFormats.Text)
            Else
                If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                    CType(Me.ActiveControl, ComboBox).SelectedText = Clipboard.GetDataObject().GetData(DataFormats.Text)
                Else
                    If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then 'paste picture to picture box
                        ' Bitmap is tested first, so when the clipboard offers both a bitmap and a
                        ' metafile the bitmap is taken.
                        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Bitmap) Then 'if present in clipboard, since all netwware formats can be pasted as bitmap
                            CType(Form.ActiveForm.ActiveControl, PictureBox).Image = CType(Clipboard.GetDataObject.GetData(DataFormats.Bitmap), System.Drawing.Image)
                            ' Marks the record as changed and redraws the pKa list for the new
                            ' picture.
                            blDataChanged = True
                            Draw_pKaListBox(True, Me.ActiveControl)
                        Else
                            If Clipboard.GetDataObject.GetDataPresent(DataFormats.EnhancedMetafile) Then
                                Try
                                    ' Enhanced metafiles are pasted only while StructureEditable
                                    ' is True; otherwise this branch does nothing and shows no
                                    ' message.
                                    If StructureEditable Then
                                        blDataChanged = True
                                        CType(Me.ActiveControl, PictureBox).Image = ClipboardMetafileHelper.GetEnhMetaFileFromClipboard(CType(Me.ActiveControl, PictureBox).Handle)
                                        Draw_pKaListBox(True, Me.ActiveControl)
                                    End If
                                Catch
                                    MsgBox(Err.Description & vbCrLf & "The current clipboard object cannot be pasted as a Metafile.")
                                End Try
                            Else
                                ' Last fallback, reached only when neither Bitmap nor
                                ' EnhancedMetafile data is present.
                                If Clipboard.GetDataObject.GetDataPresent(DataFormats.MetafilePict) Then
                                    CType(Form.ActiveForm.ActiveControl, PictureBox).Image = CType(Clipboard.GetDataObject.GetData(DataFormats.MetafilePict, True), System.Drawing.Imaging.Metafile)
                                Else
                                    MsgBox("No picture data found in clipboard!")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

            End If


        Catch
            ' The control name is prefixed so the message shows which control the paste failed on.
            MsgBox(Form.ActiveForm.ActiveControl.Name & " " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' The menu edit commands only forward to the matching buttons, so all edit logic stays in the
    ''' button handlers.
    ''' </summary>
    Private Sub mnsEditEditRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditEditRecord.Click
        cmdEdit.PerformClick()
    End Sub

    Private Sub mnsEditUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditUpdate.Click
        cmdUpdate.PerformClick()
    End Sub

    Private Sub mnsEditAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditAdd.Click
        cmdAdd.PerformClick()
    End Sub

    Private Sub mnsEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditDelete.Click
        cmdDelete.PerformClick()
    End Sub


    Private Sub mnsEditCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditCancel.Click
        cmdCancel.PerformClick()
    End Sub

    Private Sub mnsEditCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditCancelAll.Click
        cmdCancelAll.PerformClick()
    End Sub

    Private Sub mnsEditAddpKaValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditAddpKaValue.Click
        cmdAdd_pKaValue.PerformClick()
    End Sub

    Private Sub mnsEditDeletePKaValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditDeletePKaValue.Click
        cmdDelete_pKavalue.PerformClick()
    End Sub

    ''' <summary>
    ''' Serves both the menu item and cmdRestore. The flag lets other handlers recognise changes
    ''' made during the restore, and it is cleared after the Try block.
    ''' </summary>
    Private Sub mnsEditRestoreCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditRestoreCurrent.Click, cmdRestore.Click
        Try
            blRestoringCurrentRecord = True
            ' The current position in the Name binding identifies which record is reloaded.
            Dim position As Integer = Me.BindingContext(Me.objds_pKa, "Name").Position

            ' The saved row's Name_ID keys both queries below.
            Dim rowCurrentlySaved As DataRow = FindCurrentRowSaveDB(position)

            Dim cmd As New OleDb.OleDbCommand
            Dim cmd1 As New OleDb.OleDbCommand

            Dim sql As String
            sql = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name " & _
            "WHERE Name_ID = " & CStr(rowCurrentlySaved("Name_ID"))

            cmd = New OleDb.OleDbCommand(sql, Me.OleDbConnection4)
            ' This replaces the adapter's select command, and the change remains after the method
            ' returns.
            Me.OleDbDataAdapter1.SelectCommand = cmd
            cmd.CommandType = CommandType.Text

            sql = "SELECT Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent FROM pKa " & _
                  "WHERE Name_ID = " & CStr(rowCurrentlySaved("Name_ID")) & " ORDER BY pKa_No"
            cmd1 = New OleDb.OleDbCommand(sql, Me.OleDbConnection4)


            ' The returned DataSet is read through the "Name" table and the "Name.rlnName_pKa"
            ' relation, so it must have both.
            Dim ds As DataSet = FilterDataSet(cmd, cmd1)

            RestoreCurrentValue("CompoundName", Me.txtCompoundName, position, ds, False)
            RestoreCurrentValue("CompoundAlphaName", Me.txtCompoundAlphaName, position, ds, False)
            RestoreCurrentValue("MoleWeight", Me.txtMoleWeight, position, ds, False)

            RestoreCurrentValue("Name_ID", Me.txtName_ID, position, ds, False)
            RestoreCurrentValue("MolFormula", Me.txtMolFormula, position, ds, False)
            ' ValueSuppliedBy is the only field restored with the last argument set to True.
            RestoreCurrentValue("ValueSuppliedBy", Me.txtValueSuppliedBy, position, ds, True)

            DisplayStructure(Me.picStructure, "StructureCompound", ds, True)
            DisplayStructure(Me.picAcidStructure, "StructureAcid", ds, True)
            DisplayStructure(Me.picBaseStructure, "StructureBase", ds, True)

            ' The pKa list is redrawn only when a picture box has focus, because Draw_pKaListBox
            ' receives that control.
            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                Draw_pKaListBox(True, Me.ActiveControl)
            End If

            Dim counter As Integer
            ' Child rows are removed from last to first, so each removal leaves the positions
            ' still to be visited unchanged; with 3 rows, positions 2, 1 and 0 are removed in
            ' turn.
            counter = Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Count
            If counter > 0 Then
                For j As Integer = counter To 1 Step -1
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Position = j - 1
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").RemoveAt(Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Position)

                Next
            End If

            counter = Me.BindingContext(ds, "Name.rlnName_pKa").Count
            Dim rowCounter As Integer
            If counter > 0 Then
                ' Each pass commits the previous row, adds a new child row and copies its keys
                ' directly. It fills value, solvent and reference through the text boxes, turning
                ' DBNull into an empty string, and then advances the source position.
                For rowCounter = 1 To counter

                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").AddNew()
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Current("pKa_No") = Me.BindingContext(ds, "Name.rlnName_pKa").Current("pKa_No")
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Current("Name_ID") = Me.BindingContext(ds, "Name.rlnName_pKa").Current("Name_ID")
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Current("pKa_ID") = Me.BindingContext(ds, "Name.rlnName_pKa").Current("pKa_ID")
                    If IsDBNull(Me.BindingContext(ds, "Name.rlnName_pKa").Current("pKa_Value")) Then
                        Me.txt_pKaValue.Text = ""
                    Else
                        Me.txt_pKaValue.Text = Me.BindingContext(ds, "Name.rlnName_pKa").Current("pKa_Value")
                    End If
                    If IsDBNull(Me.BindingContext(ds, "Name.rlnName_pKa").Current("Solvent")) Then
                        Me.txtSolvent.Text = ""
                    Else
                        Me.txtSolvent.Text = Me.BindingContext(ds, "Name.rlnName_pKa").Current("Solvent")
                    End If
                    If IsDBNull(Me.BindingContext(ds, "Name.rlnName_pKa").Current("Reference")) Then
                        Me.txtRef.Text = ""
                    Else
                        Me.txtRef.Text = Me.BindingContext(ds, "Name.rlnName_pKa").Current("Reference")
                    End If
                    Me.BindingContext(ds, "Name.rlnName_pKa").Position += 1

                Next
                ' Commits the last row added, which no later loop pass would end.
                Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()

            End If
        Catch
            MsgBox("Error Number: " & Err.Number & vbCrLf & "Error: " & Err.Description)
        End Try
        ' Placed after the Try block so the flag is cleared even when an error was caught.
        blRestoringCurrentRecord = False
    End Sub


    Private Sub mnsHelpPKaViewHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnsHelpPKaViewHelpIndex.Click
        Dim chmFile As String
        chmFile = "pKaView.chm"
        ' Opens the page pKaView_Help.htm inside the compiled help file pKaView.chm.
        System.Windows.Forms.Help.ShowHelp(Me, chmFile, HelpNavigator.Topic, "pKaView_Help.htm")
    End Sub

    Private Sub mnsHelpAboutPKaView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnsHelpAboutPKaView.Click
        SplashScreenControl(False)
    End Sub


End Class
