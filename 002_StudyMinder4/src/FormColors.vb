Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Lets the user rename and recolour 21 labels and 10 statuses held in My.Settings, using a grid
''' bound to a list of records. On load the list is filled from the Custom* settings; Restore
''' defaults swaps in a list built from the Default* settings without touching the settings
''' themselves. Every handler shares the DataIsChanged flag: loading and saving clear it, and any
''' cell edit or a restore sets it. Saving walks the grid rows and maps each row's hidden
''' "LabelName" key string to one Custom* name and colour pair, then closes the form. Closing with
''' unsaved changes asks whether to save, discard or stay.
''' </summary>
Public NotInheritable Class FormColors
    ''' <summary>
    ''' True while the grid holds edits or restored defaults that have not yet been written to
    ''' settings. FormClosing reads it to decide whether to prompt.
    ''' </summary>
    Dim DataIsChanged As Boolean = False
    Dim CancelClicked As Boolean = False

    ''' <summary>
    ''' Fills the grid from the current Custom* settings when the form first loads.
    ''' </summary>
    Private Sub FormColors_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadGridFromSettings()
        ' Cleared after binding so that a freshly opened form counts as unchanged and closing it
        ' without edits shows no prompt.
        DataIsChanged = False
    End Sub

    ''' <summary>
    ''' Runs on every close path, including the title bar X, the Cancel button and the OK button's
    ''' Close after saving. With unsaved changes it shows Yes/No/Cancel: Yes saves, No discards the
    ''' edits, and Cancel keeps the form open. When DataIsChanged is False it does nothing and the
    ''' form closes.
    ''' </summary>
    Private Sub FormColors_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If DataIsChanged Then
            Dim Result As System.Windows.Forms.DialogResult = MessageBox.Show("If you change them, your labels will be reset. Are you sure you want to continue?", "Confirm changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Result = DialogResult.Yes Then
                ' Writes every grid row into the Custom* settings before the close goes ahead.
                AddLabelAndStatusCustomColorsToSettings()
                e.Cancel = False
            ElseIf Result = DialogResult.No Then
                ' Discards the grid edits: the settings keep the values they had when the form
                ' opened.
                e.Cancel = False
            Else
                ' Cancel, which is also the result when the message box itself is closed with its
                ' X, keeps the dialog open with the edits still in the grid.
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops the in-place editor from opening in the Name column for the row whose key is
    ''' "Label20", which is the row bound to CustomLabel21. That name can still change through
    ''' Restore defaults, and the other cells of that row, including its colour, stay editable.
    ''' </summary>
    Private Sub ColorGridView_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ColorGridView.ShowingEditor
        ' The handler is wired only to ColorGridView, so the cast yields that view.
        Dim grid As GridView = TryCast(sender, GridView)
        ' The check uses FieldName, so changing the column's caption or its Name property leaves
        ' it working, but changing its FieldName would break it.
        If grid.FocusedColumn.FieldName = "Name" Then
            If GetRowKey(grid, grid.FocusedRowHandle) = "Label20" Then
                e.Cancel = True
            End If
        End If
    End Sub

    'returns the value of one cell on the grid control
    Private Function GetRowKey(ByVal View As GridView, ByVal RowHandle As Integer) As String
        ' Reads the key column by its field name "LabelName". That column is in the Columns
        ' collection but never made visible, so its values can be read although the user does not
        ' see them. Convert.ToString turns a null cell into an empty string, which matches no key.
        Return Convert.ToString(View.GetRowCellValue(RowHandle, View.Columns("LabelName")))
    End Function

    ''' <summary>
    ''' Builds a fresh 31-row list from the Custom* settings and binds it to the grid. Each call
    ''' replaces the whole data source, so any grid edits not yet saved are lost.
    ''' </summary>
    Private Sub LoadGridFromSettings()
        Dim GrdLabelColorRecords = New GridIBindingListColorRecords
        ' The last argument uses the same strings that the save loop reads from the "LabelName"
        ' column, and it runs one behind the setting number: CustomLabel1 pairs with "Label",
        ' CustomLabel2 with "Label1", up to CustomLabel21 with "Label20". This list, the save loop
        ' and ShowingEditor must stay in step.
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel1.ToString, My.Settings.CustomLabelColor1, "Label"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel2.ToString, My.Settings.CustomLabelColor2, "Label1"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel3.ToString, My.Settings.CustomLabelColor3, "Label2"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel4.ToString, My.Settings.CustomLabelColor4, "Label3"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel5.ToString, My.Settings.CustomLabelColor5, "Label4"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel6.ToString, My.Settings.CustomLabelColor6, "Label5"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel7.ToString, My.Settings.CustomLabelColor7, "Label6"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel8.ToString, My.Settings.CustomLabelColor8, "Label7"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel9.ToString, My.Settings.CustomLabelColor9, "Label8"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel10.ToString, My.Settings.CustomLabelColor10, "Label9"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel11.ToString, My.Settings.CustomLabelColor11, "Label10"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel12.ToString, My.Settings.CustomLabelColor12, "Label11"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel13.ToString, My.Settings.CustomLabelColor13, "Label12"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel14.ToString, My.Settings.CustomLabelColor14, "Label13"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel15.ToString, My.Settings.CustomLabelColor15, "Label14"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel16.ToString, My.Settings.CustomLabelColor16, "Label15"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel17.ToString, My.Settings.CustomLabelColor17, "Label16"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel18.ToString, My.Settings.CustomLabelColor18, "Label17"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel19.ToString, My.Settings.CustomLabelColor19, "Label18"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel20.ToString, My.Settings.CustomLabelColor20, "Label19"))
        ' The 21st label carries "Label20", the key whose Name cell ShowingEditor keeps from being
        ' edited.
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.CustomLabel21.ToString, My.Settings.CustomLabelColor21, "Label20"))

        ' Statuses follow the same scheme: CustomStatus1 pairs with "Status" and CustomStatus10
        ' with "Status9". The second argument is "Status" here rather than "Label".
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus1.ToString, My.Settings.CustomStatusColor1, "Status"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus2.ToString, My.Settings.CustomStatusColor2, "Status1"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus3.ToString, My.Settings.CustomStatusColor3, "Status2"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus4.ToString, My.Settings.CustomStatusColor4, "Status3"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus5.ToString, My.Settings.CustomStatusColor5, "Status4"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus6.ToString, My.Settings.CustomStatusColor6, "Status5"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus7.ToString, My.Settings.CustomStatusColor7, "Status6"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus8.ToString, My.Settings.CustomStatusColor8, "Status7"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus9.ToString, My.Settings.CustomStatusColor9, "Status8"))
        GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.CustomStatus10.ToString, My.Settings.CustomStatusColor10, "Status9"))

        ' Assigning the new list rebinds the grid, so rows show whatever this list holds.
        Me.ColorGrid.DataSource = GrdLabelColorRecords
        ' Removes any sort the user set by clicking a header, so rows appear in the order they
        ' were added: 21 labels, then 10 statuses.
        Me.ColorGridView.ClearSorting()
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the Default* settings after a confirmation. Only the grid
    ''' changes. The Custom* settings keep their values until the user saves with OK or answers Yes
    ''' when closing.
    ''' </summary>
    Private Sub BtnRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreDefaultsButton.Click
        Dim Result As System.Windows.Forms.DialogResult = MessageBox.Show("All custom colors will be reset as default. Continue?", "Restore defaults", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
        ' Only Yes acts; No and Cancel both leave the grid as it was.
        If Result = DialogResult.Yes Then
            Dim GrdLabelColorRecords = New GridIBindingListColorRecords
            ' Uses the same keys and order as LoadGridFromSettings but reads the Default*
            ' settings. Saving therefore writes each default into the Custom* setting with the
            ' same number, for example DefaultLabel3 into CustomLabel3 through the key "Label2".
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel1.ToString, My.Settings.DefaultLabelColor1, "Label"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel2.ToString, My.Settings.DefaultLabelColor2, "Label1"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel3.ToString, My.Settings.DefaultLabelColor3, "Label2"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel4.ToString, My.Settings.DefaultLabelColor4, "Label3"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel5.ToString, My.Settings.DefaultLabelColor5, "Label4"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel6.ToString, My.Settings.DefaultLabelColor6, "Label5"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel7.ToString, My.Settings.DefaultLabelColor7, "Label6"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel8.ToString, My.Settings.DefaultLabelColor8, "Label7"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel9.ToString, My.Settings.DefaultLabelColor9, "Label8"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel10.ToString, My.Settings.DefaultLabelColor10, "Label9"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel11.ToString, My.Settings.DefaultLabelColor11, "Label10"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel12.ToString, My.Settings.DefaultLabelColor12, "Label11"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel13.ToString, My.Settings.DefaultLabelColor13, "Label12"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel14.ToString, My.Settings.DefaultLabelColor14, "Label13"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel15.ToString, My.Settings.DefaultLabelColor15, "Label14"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel16.ToString, My.Settings.DefaultLabelColor16, "Label15"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel17.ToString, My.Settings.DefaultLabelColor17, "Label16"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel18.ToString, My.Settings.DefaultLabelColor18, "Label17"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel19.ToString, My.Settings.DefaultLabelColor19, "Label18"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel20.ToString, My.Settings.DefaultLabelColor20, "Label19"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Label", My.Settings.DefaultLabel21.ToString, My.Settings.DefaultLabelColor21, "Label20"))

            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus1.ToString, My.Settings.DefaultStatusColor1, "Status"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus2.ToString, My.Settings.DefaultStatusColor2, "Status1"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus3.ToString, My.Settings.DefaultStatusColor3, "Status2"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus4.ToString, My.Settings.DefaultStatusColor4, "Status3"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus5.ToString, My.Settings.DefaultStatusColor5, "Status4"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus6.ToString, My.Settings.DefaultStatusColor6, "Status5"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus7.ToString, My.Settings.DefaultStatusColor7, "Status6"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus8.ToString, My.Settings.DefaultStatusColor8, "Status7"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus9.ToString, My.Settings.DefaultStatusColor9, "Status8"))
            GrdLabelColorRecords.Add(New GridIBindingListColorRecord(GrdLabelColorRecords, "Label", "Status", My.Settings.DefaultStatus10.ToString, My.Settings.DefaultStatusColor10, "Status9"))

            ' Rebinding drops the rows the user had been editing, edits included.
            Me.ColorGrid.DataSource = GrdLabelColorRecords
            ' Clears any header sort, as on load, so the restored rows keep their added order.
            Me.ColorGridView.ClearSorting()
            ' The restore is flagged here because rebinding is not a cell edit. Without this line,
            ' closing after a restore would skip the save prompt and the defaults would never
            ' reach the settings.
            DataIsChanged = True
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Any committed edit in any column marks the grid as changed, including a value typed back to
    ''' its original. The event follows a posted editor value, not each keystroke.
    ''' </summary>
    Private Sub ColorGridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles ColorGridView.CellValueChanged
        DataIsChanged = True
    End Sub

    ''' <summary>
    ''' Saves and closes. The save routine clears DataIsChanged before the form closes, so
    ''' FormClosing shows no prompt on this path.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        AddLabelAndStatusCustomColorsToSettings()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving. If the grid holds changes, FormClosing still asks whether to save
    ''' them, so Cancel alone does not discard edits.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        CancelClicked = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes each grid row's name and colour into the Custom* pair chosen by the row's key, then
    ''' clears DataIsChanged. Values are read through the view, so they are the
    ''' grid's current cell values, including restored defaults.
    ''' </summary>
    Private Sub AddLabelAndStatusCustomColorsToSettings()
        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = ColorGridView
        ' Columns are looked up by FieldName: "Name" holds the text, "LabelColor" holds the colour
        ' chosen in ColorEditor, and "LabelName" holds the key.
        Dim LabelColumn As DevExpress.XtraGrid.Columns.GridColumn = View.Columns.ColumnByFieldName("Name")
        Dim LabelColorColumn As DevExpress.XtraGrid.Columns.GridColumn = View.Columns.ColumnByFieldName("LabelColor")
        Dim KeyColumn As DevExpress.XtraGrid.Columns.GridColumn = View.Columns.ColumnByFieldName("LabelName")
        'loops through the grid rows and stores each label and status with its color in the settings
        ' DataRowCount counts data rows only, so the "Add label" new-item row is left out. While
        ' rows are not grouped, handles 0 to DataRowCount minus 1 are exactly those rows in
        ' display order.
        For ListIndex As Integer = 0 To View.DataRowCount - 1
            Dim RowKey As String
            ' Example: a row with key "Status3" reaches the CustomStatus4 branch and stores its
            ' name and colour there. A key that matches none of the 31 strings writes nothing, so
            ' such a row is not saved.
            RowKey = (View.GetRowCellValue(ListIndex, KeyColumn)).ToString
            ' Each key maps to one setting pair. If two rows shared a key, the row that comes
            ' later in display order would overwrite the earlier one.
            If RowKey = "Label" Then
                ' The name cell is turned into text before it is stored.
                My.Settings.CustomLabel1() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                ' The colour cell value is assigned as read from the grid, without the text
                ' conversion used for the name.
                My.Settings.CustomLabelColor1() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label1" Then
                My.Settings.CustomLabel2() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor2() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label2" Then
                My.Settings.CustomLabel3() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor3() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label3" Then
                My.Settings.CustomLabel4() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor4() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label4" Then
                My.Settings.CustomLabel5() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor5() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label5" Then
                My.Settings.CustomLabel6() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor6() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label6" Then
                My.Settings.CustomLabel7() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor7() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label7" Then
                My.Settings.CustomLabel8() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor8() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label8" Then
                My.Settings.CustomLabel9() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor9() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label9" Then
                My.Settings.CustomLabel10() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor10() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label10" Then
                My.Settings.CustomLabel11() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor11() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label11" Then
                My.Settings.CustomLabel12() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor12() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label12" Then
                My.Settings.CustomLabel13() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor13() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label13" Then
                My.Settings.CustomLabel14() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor14() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label14" Then
                My.Settings.CustomLabel15() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor15() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label15" Then
                My.Settings.CustomLabel16() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor16() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label16" Then
                My.Settings.CustomLabel17() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor17() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label17" Then
                My.Settings.CustomLabel18() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor18() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label18" Then
                My.Settings.CustomLabel19() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor19() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label19" Then
                My.Settings.CustomLabel20() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor20() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Label20" Then
                ' The "Label20" row's name cannot be edited, so this writes back the name the grid
                ' was loaded or restored with, together with any new colour.
                My.Settings.CustomLabel21() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomLabelColor21() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status" Then
                ' Status rows use the same off-by-one mapping, from "Status" for CustomStatus1 to
                ' "Status9" for CustomStatus10.
                My.Settings.CustomStatus1() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor1() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status1" Then
                My.Settings.CustomStatus2() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor2() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status2" Then
                My.Settings.CustomStatus3() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor3() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status3" Then
                My.Settings.CustomStatus4() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor4() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status4" Then
                My.Settings.CustomStatus5() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor5() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status5" Then
                My.Settings.CustomStatus6() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor6() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status6" Then
                My.Settings.CustomStatus7() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor7() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status7" Then
                My.Settings.CustomStatus8() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor8() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status8" Then
                My.Settings.CustomStatus9() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor9() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            ElseIf RowKey = "Status9" Then
                My.Settings.CustomStatus10() = (View.GetRowCellValue(ListIndex, LabelColumn)).ToString
                My.Settings.CustomStatusColor10() = View.GetRowCellValue(ListIndex, LabelColorColumn)
            End If
        Next
        ' Cleared before the OK button closes the form, so that FormClosing sees no unsaved
        ' changes and closes without asking. The Yes answer in FormClosing lets its own close go on.
        DataIsChanged = False
    End Sub
End Class
