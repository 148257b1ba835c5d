''' <summary>
''' this form is used to choose how terms are handled: create a new term, edit the current term dates,
''' or select an existing term for review for this session only.
''' </summary>
Public Class FormSelectTerm
    ''' <summary>
    ''' Both fields are Friend so the calling screen can read them once the form has closed. Only
    ''' these exact strings are ever stored in _resultCode.
    ''' </summary>
    Friend _resultCode As String  'this variable will hold the "action" taken ie which button was clicked.
    'it holds "NewTerm" if a new term is to be created, "CurrentTerm" if the current term dates are to be edited,
    'GetString(70629) if an existing term was selected for this session and "Cancel" otherwise
    Friend _selectedTerm As String
    ''' <summary>
    ''' Both fields are reset when the form loads. If the window is closed by its title-bar close
    ''' box instead of a button, the caller sees "Cancel" and an empty term.
    ''' </summary>
    Private Sub FormSelectTerm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _resultCode = "Cancel"
        _selectedTerm = ""
    End Sub
    'if the user clicks the new term button, set the return value and close the form
    Private Sub btnNewTerm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTermButton.Click
        ' The combo box is ignored here, so _selectedTerm stays empty for "NewTerm".
        _resultCode = "NewTerm"
        Me.Close()
    End Sub
    'if the user clicks the edit term button, set the return value and close the form
    Private Sub btnEditTerm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTermButton.Click
        _resultCode = "CurrentTerm"
        ' No selection is required on this path. If nothing is chosen, "CurrentTerm" comes back
        ' with an empty _selectedTerm, and the caller must handle that case.
        If ComboBoxTerms.SelectedItem IsNot Nothing Then
            _selectedTerm = ComboBoxTerms.SelectedItem.ToString
        End If
        Me.Close()
    End Sub
    'if the user clicks the change term button, set the return value and the name of the term, 
    '        then close the form
    Private Sub btnChangeTerm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeTermButton.Click
        ' With no item chosen, or an item whose text is empty, the form stays open and neither
        ' field changes.
        If ComboBoxTerms.SelectedItem <> Nothing Then
            'if valid term return value and the name of the term to be changed
            If ComboBoxTerms.SelectedItem.ToString <> "" Then
                _resultCode = App.ResourceStrings.GetString(70629)
                _selectedTerm = ComboBoxTerms.SelectedItem.ToString
                Me.Close()
            End If
        End If
    End Sub
    'if the user clicks the cancel button, set the return value and close the form
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelTermButton.Click
        _resultCode = "Cancel"
        Me.Close()
    End Sub
End Class
