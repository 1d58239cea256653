''' <summary>
''' Mono's Windows Forms binds the designer's data paths otherwise than .NET does; on Mono the form
''' makes its bindings so that they work there as they do on Windows.
''' </summary>
Partial Public Class DataControl
    Inherits System.Windows.Forms.Form

    Private BindingPlaceholder As DataRow
    Private pKaFollowsName As EventHandler

    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso BindingPlaceholder Is Nothing Then
            BindOnMono()
        End If
        MyBase.OnHandleCreated(e)
    End Sub

    Private Sub BindOnMono()
        ' A binding to Name.rlnName_pKa reads Name's current row, which fails while Name has none:
        ' the bindings are made on a placeholder row, which DataControl_Load removes.
        BindingPlaceholder = objds_pKa.Name.Rows.Add(Nothing, Nothing, Nothing, Nothing, -1)

        ' The pKa grid moves its current row before it has read a new list of pKa rows, and fails:
        ' it shows the current compound's list of pKa rows, taken when that list changes.
        Dim Context As New BindingContext()
        AddHandler Context(objds_pKa, "Name.rlnName_pKa").PositionChanged, AddressOf pKaPositionChanged

        ' The pKa list reads Name's current row whenever Name moves, and fails when Name is left
        ' with no row: it follows Name only while Name has rows. An empty list leaves its bound
        ' boxes as they were: they are emptied.
        Dim NameList As BindingManagerBase = Context(objds_pKa, "Name")
        Dim Handlers As Reflection.FieldInfo = GetType(BindingManagerBase).GetField("onPositionChangedHandler", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        pKaFollowsName = CType(Handlers.GetValue(NameList), EventHandler)
        Handlers.SetValue(NameList, Nothing)
        AddHandler NameList.PositionChanged, AddressOf NamePositionChanged
        ' Name leaves a removed row at the end of its list without raising PositionChanged: its
        ' position handlers run whenever its current row changes.
        AddHandler NameList.CurrentChanged, AddressOf NameCurrentChanged

        ' List controls take their list from BindingContext(DataSource), and their members without
        ' the path to that list.
        For Each List As ListControl In New ListControl() {cboName, lst_pKa, lstHNumber}
            Dim ListPath As String = List.DisplayMember.Substring(0, List.DisplayMember.LastIndexOf("."c))
            List.BindingContext = New ListBindingContext(objds_pKa, Context(objds_pKa, ListPath))
            List.DisplayMember = List.DisplayMember.Substring(ListPath.Length + 1)
        Next
        cboName.ValueMember = "MoleWeight"

        ' Ending an edit does not read the bound boxes first, and leaving a box writes its value
        ' even when unchanged: a box writes a new value into its row at once, and only then.
        ' Cancelling an edit, or all changes (Cancel All, or No to saving them when leaving edit
        ' mode), does not show the rows again: they are shown.
        For Each Box As Control In Controls
            For Each BoxBinding As Binding In Box.DataBindings
                BoxBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never
                AddHandler Box.TextChanged, AddressOf BoundTextChanged
            Next
        Next
        AddHandler CType(Context(objds_pKa, "Name"), CurrencyManager).ItemChanged, AddressOf BoundItemChanged
        AddHandler CType(Context(objds_pKa, "Name.rlnName_pKa"), CurrencyManager).ItemChanged, AddressOf BoundItemChanged
        AddHandler cmdCancelAll.Click, AddressOf ShowRejectedRows
        AddHandler cmdEdit.Click, AddressOf ShowRejectedRows
        Me.BindingContext = Context
        pKaPositionChanged(Context(objds_pKa, "Name.rlnName_pKa"), EventArgs.Empty)
    End Sub

    Private Sub RemoveBindingPlaceholder()
        If BindingPlaceholder Is Nothing Then Exit Sub
        objds_pKa.Name.Rows.Remove(BindingPlaceholder)
        ' Leaving the placeholder for the row after it keeps the position: the pKa list is read again.
        CType(BindingContext(objds_pKa, "Name"), CurrencyManager).Refresh()
        If BindingContext(objds_pKa, "Name.rlnName_pKa").Count > 0 Then BindingContext(objds_pKa, "Name.rlnName_pKa").Position = 0
    End Sub

    Private Sub pKaPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pKaList As CurrencyManager = CType(sender, CurrencyManager)
        grdpKa.SetDataBinding(pKaList.List, "")
        If pKaList.Count = 0 Then ClearBoxes(pKaList)
    End Sub

    Private Sub NamePositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, BindingManagerBase).Count > 0 Then
            pKaFollowsName(sender, e)
        Else
            ClearBoxes(CType(sender, BindingManagerBase))
            ClearBoxes(BindingContext(objds_pKa, "Name.rlnName_pKa"))
        End If
    End Sub

    Private Sub NameCurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        GetType(CurrencyManager).GetMethod("OnPositionChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sender, New Object() {e})
    End Sub

    Private Sub ClearBoxes(ByVal List As BindingManagerBase)
        For Each ListBinding As Binding In List.Bindings
            CType(ListBinding.BindableComponent, Control).Text = ""
        Next
    End Sub

    Private Sub BoundTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BoxBinding As Binding = CType(sender, Control).DataBindings("Text")
        Dim List As BindingManagerBase = BoxBinding.BindingManagerBase
        If List Is Nothing OrElse List.Position < 0 OrElse List.Position >= List.Count Then Exit Sub
        Dim Row As DataRowView = CType(List.Current, DataRowView)
        Dim Value As Object = Row(BoxBinding.BindingMemberInfo.BindingField)
        If CType(sender, Control).Text <> If(IsDBNull(Value), "", CStr(Value)) Then
            Row.BeginEdit()
            BoxBinding.WriteValue()
        End If
    End Sub

    Private Sub BoundItemChanged(ByVal sender As Object, ByVal e As ItemChangedEventArgs)
        If e.Index >= 0 AndAlso e.Index = CType(sender, CurrencyManager).Position Then ShowCurrentRow(CType(sender, CurrencyManager))
    End Sub

    Private Sub ShowCurrentRow(ByVal List As BindingManagerBase)
        If List.Position < 0 OrElse List.Position >= List.Count Then Exit Sub
        For Each ListBinding As Binding In List.Bindings
            ListBinding.ReadValue()
        Next
    End Sub

    Private Sub ShowRejectedRows(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowCurrentRow(BindingContext(objds_pKa, "Name"))
        ShowCurrentRow(BindingContext(objds_pKa, "Name.rlnName_pKa"))
    End Sub

    Private Class ListBindingContext
        Inherits BindingContext

        Public Sub New(ByVal DataSource As Object, ByVal Manager As BindingManagerBase)
            Add(DataSource, Manager)
        End Sub
    End Class
End Class
