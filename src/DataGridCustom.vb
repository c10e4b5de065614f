Public Class DataGridCustom : Inherits DataGrid

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean

        ' Keep only the key code bits for the comparison.
        Dim keyPressed As Keys = keyData And Keys.KeyCode

        ' Only a Delete on a selected row deletes rows; one inside a cell's text deletes a character.
        If keyPressed = Keys.Delete And Me.IsSelected(Me.CurrentRowIndex) _
            And Not Me.ReadOnly Then
            If MsgBox("Are you sure you want to delete the selected row(s)?", vbYesNo + _
                vbQuestion, "MelteTec") = vbNo Then
                ' Returning True marks the key as handled, so the grid never receives the Delete.
                Return True
            Else
                Return MyBase.ProcessDialogKey(keyData)
            End If
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If

    End Function

End Class
