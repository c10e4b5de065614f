Public Class DataGridCustom : Inherits DataGrid

    Private Const WM_KEYDOWN = &H100

    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean

        ' Keep only the key code bits for the comparison.
        Dim keyPressed As Keys = msg.WParam.ToInt32 And Keys.KeyCode

        If msg.Msg = WM_KEYDOWN And keyPressed = Keys.Delete _
            And Not Me.ReadOnly Then
            If MsgBox("Are you sure you want to delete the selected row(s)?", vbYesNo + _
                vbQuestion, "MelteTec") = vbNo Then
                ' Returning True marks the key as handled, so the grid never receives the Delete.
                Return True
            Else
                Return MyBase.PreProcessMessage(msg)
            End If
        Else
            Return MyBase.PreProcessMessage(msg)
        End If

    End Function

End Class
