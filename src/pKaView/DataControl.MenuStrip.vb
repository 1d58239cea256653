Imports System.Runtime.InteropServices

Partial Public Class DataControl
    Inherits System.Windows.Forms.Form


    Public Enum ValueSuppliedBy As Short
        ValSuppliedBy_pKaView = 0
        ValSuppliedBy_User = 1
        ValSuppliedBy_pKaV_EditedByUser = 2
    End Enum

    ''' <summary>
    ''' The menu caption holds the mode. The branch is chosen by comparing the text, so changing
    ''' these captions breaks the toggle.
    ''' </summary>
    Private Sub mnsFileSwitchToUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsFileSwitchToUser.Click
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
            Dim blAnswer As Boolean
            ' Types are matched by exact full name, so a subclass of PictureBox, TextBox or
            ' ComboBox is ignored.
            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                blAnswer = CType(Me.ActiveControl, PictureBox).Image.GetType.Name = "Bitmap"
                If blAnswer Then
                    ' True keeps the data on the clipboard after the application exits.
                    Clipboard.SetDataObject(CType(Me.ActiveControl, PictureBox).Image, True)
                Else
                    blAnswer = CType(Me.ActiveControl, PictureBox).Image.GetType.Name = "Metafile"
                    If blAnswer Then
                        imf1 = CType(CType(Me.ActiveControl, PictureBox).Image, System.Drawing.Imaging.Metafile)
                        ' The helper receives a clone, not the image the PictureBox is showing.
                        imf = CType(imf1.Clone, System.Drawing.Imaging.Metafile)
                        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, imf)
                    End If
                End If
            ElseIf Me.ActiveControl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                CopiedText = CType(Me.ActiveControl, TextBox).SelectedText
                ' With nothing selected, the whole text is copied.
                blAnswer = CopiedText = ""
                If blAnswer Then
                    Clipboard.SetDataObject(CType(Me.ActiveControl, TextBox).Text, True)
                Else
                    Clipboard.SetDataObject(CopiedText, True)
                End If
            ElseIf Me.ActiveControl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                ComboText = CType(Me.ActiveControl, ComboBox).SelectedText
                blAnswer = ComboText = ""
                If blAnswer Then
                    Clipboard.SetDataObject(CType(Me.ActiveControl, ComboBox).Text, True)
                Else
                    Clipboard.SetDataObject(ComboText, True)
                End If
            End If
        Catch
            ' Any failure, including no active control or a PictureBox without an image, ends here
            ' as a message and is not rethrown.
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub mnsEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditPaste.Click
        Try
            Dim idata As System.Windows.Forms.IDataObject
            Dim iDataFormat As System.Windows.Forms.IDataObject
            Dim emf As System.Drawing.Imaging.Metafile
            Dim blAnswer As Boolean
            ' Pasted text replaces only the selection, or goes in at the caret when nothing is
            ' selected.
            blAnswer = Me.ActiveControl.GetType.ToString = "System.Windows.Forms.TextBox"
            If blAnswer Then
                idata = Clipboard.GetDataObject()
                CType(Me.ActiveControl, TextBox).SelectedText = idata.GetData(DataFormats.Text)
            Else
                blAnswer = Me.ActiveControl.GetType.ToString = "System.Windows.Forms.ComboBox"
                If blAnswer Then
                    iDataFormat = Clipboard.GetDataObject()
                    CType(Me.ActiveControl, ComboBox).SelectedText = iDataFormat.GetData(DataFormats.Text)
                Else
                    blAnswer = Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox"
                    If blAnswer Then 'paste picture to picture box
                        ' Formats are tried in order: bitmap, then enhanced metafile, then
                        ' old-style metafile picture. The first one present wins.
                        blAnswer = Clipboard.GetDataObject.GetDataPresent(DataFormats.Bitmap)
                        If blAnswer Then 'if present in clipboard, since all netwware formats can be pasted as bitmap
                            CType(Form.ActiveForm.ActiveControl, PictureBox).Image = CType(Clipboard.GetDataObject.GetData(DataFormats.Bitmap), System.Drawing.Image)
                            blDataChanged = True
                            Draw_pKaListBox(True, Me.ActiveControl)
                        Else
                            blAnswer = Clipboard.GetDataObject.GetDataPresent(DataFormats.EnhancedMetafile)
                            If blAnswer Then
                                Try
                                    ' An enhanced metafile is pasted only when StructureEditable
                                    ' is set. Otherwise nothing changes and no message is shown.
                                    blAnswer = StructureEditable
                                    If blAnswer Then
                                        blDataChanged = True
                                        emf = CType(ClipboardMetafileHelper.GetEnhMetaFileFromClipboard(CType(Me.ActiveControl, PictureBox).Handle), Imaging.Metafile)
                                        CType(Me.ActiveControl, PictureBox).Image = emf
                                        Draw_pKaListBox(True, Me.ActiveControl)
                                    End If
                                Catch
                                    MsgBox(Err.Description & vbCrLf & "The current clipboard object cannot be pasted as a Metafile.")
                                End Try
                            Else
                                blAnswer = Clipboard.GetDataObject.GetDataPresent(DataFormats.MetafilePict)
                                If blAnswer Then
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


            Exit Sub
        Catch
            MsgBox(Form.ActiveForm.ActiveControl.Name & " " & Err.Description)
        End Try
    End Sub

    Private Sub mnsEditEditRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditEditRecord.Click
        ' Menu items route through the buttons so one handler does the work. PerformClick does
        ' nothing while the button is disabled or hidden, so the menu follows the button's state.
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

    Private Sub mnsEditRestoreCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnsEditRestoreCurrent.Click, cmdRestore.Click
        Try
            blRestoringCurrentRecord = True
            ' The current position in the Name list selects which saved row is read again from the
            ' database.
            Dim position As Integer = Me.BindingContext(Me.objds_pKa, "Name").Position

            Dim rowCurrentlySaved As DataRow = FindCurrentRowSaveDB(position)

            Dim cmd As New OleDb.OleDbCommand
            Dim cmd1 As New OleDb.OleDbCommand

            Dim sql As String
            sql = "SELECT CompoundAlphaName, CompoundName, MoleWeight, MolFormula, Name_ID, StructureAcid, StructureBase, StructureCompound, ValueSuppliedBy FROM Name " & _
            "WHERE Name_ID = " & CStr(rowCurrentlySaved("Name_ID"))

            cmd = New OleDb.OleDbCommand(sql, Me.OleDbConnection4)
            Me.OleDbDataAdapter1.SelectCommand = cmd
            cmd.CommandType = CommandType.Text

            ' Ordered by pKa_No so the values are re-added in their numbered order.
            sql = "SELECT Name_ID, pKa_ID, pKa_No, pKa_Value, Reference, Solvent FROM pKa " & _
                  "WHERE Name_ID = " & CStr(rowCurrentlySaved("Name_ID")) & " ORDER BY pKa_No"
            cmd1 = New OleDb.OleDbCommand(sql, Me.OleDbConnection4)


            Dim ds As DataSet = FilterDataSet(cmd, cmd1)

            RestoreCurrentValue("CompoundName", Me.txtCompoundName, position, ds, False)
            RestoreCurrentValue("CompoundAlphaName", Me.txtCompoundAlphaName, position, ds, False)
            RestoreCurrentValue("MoleWeight", Me.txtMoleWeight, position, ds, False)

            RestoreCurrentValue("Name_ID", Me.txtName_ID, position, ds, False)
            RestoreCurrentValue("MolFormula", Me.txtMolFormula, position, ds, False)
            RestoreCurrentValue("ValueSuppliedBy", Me.txtValueSuppliedBy, position, ds, True)

            DisplayStructure(Me.picStructure, "StructureCompound", ds, True)
            DisplayStructure(Me.picAcidStructure, "StructureAcid", ds, True)
            DisplayStructure(Me.picBaseStructure, "StructureBase", ds, True)

            If Me.ActiveControl.GetType.ToString = "System.Windows.Forms.PictureBox" Then
                Draw_pKaListBox(True, Me.ActiveControl)
            End If

            Dim ncols As Integer
            ncols = CType(Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Count, String)
            Dim counter As Integer
            counter = CType(ncols, Integer)
            If counter > 0 Then
                ' Removes from the last row down, so each removal leaves the indices still to be
                ' visited unchanged.
                For j As Integer = counter To 1 Step -1
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Position = j - 1
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").RemoveAt(Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Position)

                Next
            End If

            ncols = CType(Me.BindingContext(ds, "Name.rlnName_pKa").Count, String)
            counter = CType(ncols, Integer)
            Dim rowCounter As Integer
            If counter > 0 Then
                For rowCounter = 1 To counter

                    ' Commits the previously added row before AddNew starts the next one.
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").AddNew()
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Current("pKa_No") = Me.BindingContext(ds, "Name.rlnName_pKa").Current("pKa_No")
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Current("Name_ID") = Me.BindingContext(ds, "Name.rlnName_pKa").Current("Name_ID")
                    Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").Current("pKa_ID") = Me.BindingContext(ds, "Name.rlnName_pKa").Current("pKa_ID")
                    ' A DBNull field becomes an empty string, because assigning DBNull to Text
                    ' directly would throw.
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
                    ' Advances the source list in step with each row added to objds_pKa.
                    Me.BindingContext(ds, "Name.rlnName_pKa").Position += 1

                Next
                ' Commits the last added row, which the EndCurrentEdit at the top of the loop
                ' never reaches.
                Me.BindingContext(Me.objds_pKa, "Name.rlnName_pKa").EndCurrentEdit()

            End If
        Catch
            MsgBox("Error Number: " & Err.Number & vbCrLf & "Error: " & Err.Description)
        End Try
        blRestoringCurrentRecord = False
    End Sub


    Private Sub mnsHelpPKaViewHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnsHelpPKaViewHelpIndex.Click
        Dim chmFile As String
        chmFile = "pKaView.chm"
        System.Windows.Forms.Help.ShowHelp(Me, chmFile, HelpNavigator.Topic, "pKaView_Help.htm")
    End Sub

    Private Sub mnsHelpAboutPKaView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnsHelpAboutPKaView.Click
        SplashScreenControl(False)
    End Sub


End Class


Public Class DBHelper

    ' GetDeviceCaps
    Public Const LOGPIXELSX As Integer = 88
    Public Const LOGPIXELSY As Integer = 90

    ' SetMapMode
    Public Const MM_ANISOTROPIC As Integer = 8
    <DllImport("ole32.dll")> _
    Public Shared Sub CreateStreamOnHGlobal(ByVal hGlobal As IntPtr, ByVal bDelete As Boolean, ByRef stm As UCOMIStream)

    End Sub
    <DllImport("olepro32.dll")> _
    Public Shared Function OleLoadPicture(ByVal stm As UCOMIStream, ByVal lSize As Integer, ByVal fRunMode As Boolean, ByRef riid As Guid, ByRef ppsObj As IntPtr) As Integer

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function GetObjectType(ByVal hGDIObject As IntPtr) As Integer

    End Function


    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As IntPtr, ByRef rc As RECT, ByVal szDesc As IntPtr) As IntPtr

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As String, ByRef rc As RECT, ByVal szDesc As IntPtr) As IntPtr

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As String, ByVal rc As IntPtr, ByVal szDesc As IntPtr) As IntPtr

    End Function


    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As IntPtr, ByVal rc As IntPtr, ByVal szDesc As IntPtr) As IntPtr

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function PlayMetaFile(ByVal hDCRef As IntPtr, ByVal hWMF As IntPtr) As Boolean

    End Function

    <DllImport("gdi32.dll")> _
     Public Shared Function SetViewportExtEx(ByVal hDCRef As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByVal pOld As IntPtr) As Integer

    End Function

    <DllImport("gdi32.dll")> _
     Public Shared Function CloseEnhMetaFile(ByVal hDC As IntPtr) As IntPtr

    End Function

    <DllImport("user32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function GetDC( _
        ByVal hWnd As IntPtr _
        ) As IntPtr
    End Function

    <DllImport("user32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function ReleaseDC( _
        ByVal hWnd As IntPtr, _
        ByVal hDC As IntPtr _
        ) As IntPtr
    End Function

    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function GetDeviceCaps( _
        ByVal hDC As IntPtr, _
        ByVal nIndex As Integer _
        ) As Integer

    End Function
    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function SetMapMode( _
         ByVal hDC As IntPtr, _
         ByVal nIndex As Integer _
         ) As Integer

    End Function


    <DllImport("gdi32.dll", EntryPoint:="CopyEnhMetaFileW", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function CopyEnhMetaFile( _
        ByVal hEMF As IntPtr, _
        ByVal szFileName As String _
        ) As IntPtr
    End Function

    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function DeleteEnhMetaFile( _
        ByVal hEMF As IntPtr _
        ) As Boolean
    End Function


    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function SetWinMetaFileBits( _
        ByVal cbBuffer As Int32, _
        ByVal lpbBuffer As IntPtr, _
        ByVal hDCRef As IntPtr, _
        ByRef mfp As METAFILEPICT _
        ) As IntPtr
    End Function

    ''' <summary>
    ''' Explicit offsets reproduce the packed 22-byte placeable header. The code skips it by the
    ''' constant 22, not Marshal.SizeOf, which may report a size padded to the 4-byte alignment.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)> Public Structure APMHEADER
        <FieldOffset(0)> Public dwKey As Int32
        <FieldOffset(4)> Public hmf As Int16
        <FieldOffset(6)> Public bboxLeft As Int16
        <FieldOffset(8)> Public bboxTop As Int16
        <FieldOffset(10)> Public bboxRight As Int16
        <FieldOffset(12)> Public bboxBottom As Int16
        <FieldOffset(14)> Public wInch As Int16
        <FieldOffset(16)> Public dwReserved As Int32
        <FieldOffset(20)> Public wChecksum As Int16
    End Structure


    ''' <summary>
    ''' With MM_ANISOTROPIC, xExt and yExt give the suggested picture size in HIMETRIC units.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)> Public Structure METAFILEPICT
        <FieldOffset(0)> Public mm As Int32
        <FieldOffset(4)> Public xExt As Int32
        <FieldOffset(8)> Public yExt As Int32
        <FieldOffset(12)> Public hWMF As IntPtr
    End Structure

    <StructLayout(LayoutKind.Explicit)> Public Structure RECT
        <FieldOffset(0)> Public nLeft As Int32
        <FieldOffset(4)> Public nTop As Int32
        <FieldOffset(8)> Public nRight As Int32
        <FieldOffset(12)> Public nBottom As Int32
    End Structure


    ''' <summary>
    ''' Declared methods must keep this order, because COM calls go through the vtable by position,
    ''' not by name. Only the leading getters and Render are declared; no later slot is used here.
    ''' </summary>
    <ComImportAttribute()> _
    <GuidAttribute("7BF80980-BF32-101A-8BBB-00AA00300CAB")> _
    <InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IPicture
        Sub get_Handle(ByRef pHandle As IntPtr)

        Sub get_hPal(ByRef phPal As IntPtr)

        Sub get_Type(ByRef pType As Int16)

        Sub get_Width(ByRef pWidth As Integer)

        Sub get_Height(ByRef pHeight As Integer)

        Sub Render(ByVal hDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cs As Integer, ByVal cy As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal cxSrc As Integer, ByVal cySrc As Integer, ByRef prcBounds As RECT)

    End Interface


    Private Shared Function MetafileFromWMFBlob(ByVal blobBytes() As Byte) As System.Drawing.Imaging.Metafile
        Dim hmf As IntPtr
        Dim rawSize As Integer
        Dim rawDataPtr As IntPtr
        Dim rawDataPtr2 As IntPtr
        Dim blobPtr As IntPtr
        Dim header As APMHEADER
        Dim hDC As IntPtr
        Dim png As METAFILEPICT

        ' The first 8 bytes of the stored blob are not part of the metafile and are not copied. A
        ' blob shorter than 8 bytes makes rawSize negative.
        rawSize = blobBytes.GetLength(0) - 8
        rawDataPtr = Marshal.AllocCoTaskMem(rawSize)
        Marshal.Copy(blobBytes, 8, rawDataPtr, rawSize)
        ' The copied bytes begin with the header laid out by APMHEADER; only its bounding box and
        ' wInch are used, to size the picture.
        Dim oTestHeader As Object = Marshal.PtrToStructure(rawDataPtr, GetType(APMHEADER))
        Dim oTestHeader2 As APMHEADER = Nothing
        Dim oRealHeader As APMHEADER
        If Not oTestHeader Is Nothing Then oRealHeader = CType(oTestHeader, APMHEADER) Else oRealHeader = oTestHeader2
        header = oRealHeader
        ' Skips the 22-byte placeable header so SetWinMetaFileBits receives only the metafile
        ' records; the rawSize - 22 below must stay in step with this offset.
        rawDataPtr2 = New IntPtr(rawDataPtr.ToInt32 + 22)
        hDC = GetDC(IntPtr.Zero)
        png.mm = MM_ANISOTROPIC
        ' Converts logical units to HIMETRIC (hundredths of a millimetre, 2540 per inch), which
        ' METAFILEPICT expects with MM_ANISOTROPIC. Example: bboxRight 2880 with wInch 1440 is 2
        ' inches, giving xExt 5080. A wInch of 0 makes the quotient infinite and CInt throws
        ' OverflowException.
        png.xExt = CInt(((2540 * header.bboxRight)) / header.wInch)
        png.yExt = CInt(((2540 * header.bboxBottom)) / header.wInch)

        ' Builds an enhanced metafile from the old-format bits, with hDC as the reference device.
        ' The result is a separate GDI object, so the copied buffer can be freed right after.
        blobPtr = SetWinMetaFileBits(rawSize - 22, rawDataPtr2, hDC, png)
        ReleaseDC(IntPtr.Zero, hDC)
        Marshal.FreeCoTaskMem(rawDataPtr)
        ' True gives ownership of the handle to the Metafile, which deletes it when disposed.
        Return New System.Drawing.Imaging.Metafile(blobPtr, True)
    End Function
    '-----------------------------------------------------------------------------------
    ' PUBLIC INTERFACE METHODS
    '-----------------------------------------------------------------------------------
    Public Shared Function ImageFromBlob(ByVal blobBytes() As Byte) As System.Drawing.Image
        Dim stm As Runtime.InteropServices.UCOMIStream = Nothing
        ' A zero hGlobal makes the stream allocate its own memory, and True frees that memory when
        ' the stream is released.
        CreateStreamOnHGlobal(IntPtr.Zero, True, stm)
        stm.Write(blobBytes, blobBytes.Length, Nothing)
        Dim pRetIStream As IntPtr = New IntPtr(0)
        ' Rewinds after the write; otherwise OleLoadPicture would start reading at the end of the
        ' data.
        stm.Seek(0, 0, pRetIStream)
        Dim hPtr As IntPtr
        ' IID of IPicture; it must equal the GUID on the IPicture interface.
        Dim igd As New Guid("7BF80980-BF32-101A-8BBB-00AA00300CAB") '// GUID for ipicture
        Dim hr As Integer = OleLoadPicture(stm, blobBytes.Length, False, igd, hPtr)
        Dim oPictureObj As Object = Marshal.GetObjectForIUnknown(hPtr)
        Dim iPictureObj As IPicture = CType(oPictureObj, IPicture)
        Dim hImage As IntPtr
        iPictureObj.get_Handle(hImage)
        Dim pictureType As Integer = GetObjectType(hImage)
        ' GetObjectType codes: 7 is OBJ_BITMAP, 9 is OBJ_METAFILE and 13 is OBJ_ENHMETAFILE.
        ' Each result is a copy, so the picture object is released whatever the type.
        Try
            Select Case pictureType 'value returns by PictureType
                Case 7
                    Return Image.FromHbitmap(hImage)
                Case 9
                    ' The old-format metafile is rebuilt from the blob bytes, not from hImage.
                    Return MetafileFromWMFBlob(blobBytes)

                Case 13

                    ' The picture object destroys hImage when it is released: the Metafile gets a
                    ' copy, which it deletes when it is disposed.
                    Dim mf As New System.Drawing.Imaging.Metafile(CopyEnhMetaFile(hImage, Nothing), True)
                    Return mf

            End Select
        Finally
            Marshal.Release(hPtr)
        End Try
        ' Any other picture type, such as an icon, yields Nothing, so callers must allow for it.
        Return Nothing
    End Function
End Class
