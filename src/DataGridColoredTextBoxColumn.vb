' Paints each cell of a grid text column in colors chosen from the column's header text and the
' cell's value, then hands the drawing to the base column. Link columns get blue text, the "%
' Mark" column gets a gradient scaled by the mark, and count or mark columns get red for zero or
' negative values. Brushes made for a cell are disposed right after it is painted.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class DataGridColoredTextBoxColumn : Inherits DataGridTextBoxColumn


    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        Dim val As Object
        ' The brushes passed in belong to the grid; any made below are disposed after painting.
        Dim givenBack As Brush = backBrush, givenFore As Brush = foreBrush

        Try

            ' The value is read once per cell. A null value skips every rule below and keeps the
            ' grid's own brushes.
            val = MyBase.GetColumnValueAtRow(source, rowNum)

            If MyBase.HeaderText = "Website" Or MyBase.HeaderText = "Code" Then
                ' Give links the color blue
                If val IsNot Nothing Then
                    foreBrush = New SolidBrush(Color.Blue)
                End If
            ElseIf MyBase.HeaderText = "% Mark" Then
                If val IsNot Nothing Then
                    ' Maps the mark onto -1..1 around 50. For example, 75 gives 0.5, so the
                    ' gradient ends at green 128, because CInt rounds 127.5 to even. Marks 0 to 49
                    ' and above 100 get yellow, and negative marks get red.
                    Dim newBack As Single = (CInt(val) - 50) / 50
                    If (newBack >= -1 And newBack < 0) Or newBack > 1 Then
                        backBrush = New LinearGradientBrush(bounds, Color.White, Color.Yellow, LinearGradientMode.Horizontal)
                        foreBrush = New SolidBrush(Color.Black)
                    ElseIf newBack >= 0 And newBack <= 1 Then
                        backBrush = New LinearGradientBrush(bounds, Color.White, Color.FromArgb(0, CInt(255 * newBack), 0), LinearGradientMode.Horizontal)
                        foreBrush = New SolidBrush(Color.Black)
                    Else '-ve
                        backBrush = New SolidBrush(Color.Red)
                        foreBrush = New SolidBrush(Color.White)
                    End If
                End If
            ElseIf MyBase.HeaderText = "# Records" Then
                ' Give no records the color red
                If val IsNot Nothing Then
                    ' Only a count of exactly zero is flagged; any other count keeps the grid's
                    ' colors.
                    If CInt(val) = 0 Then
                        backBrush = New SolidBrush(Color.Red)
                        foreBrush = New SolidBrush(Color.White)
                    End If
                End If
            ElseIf MyBase.HeaderText = "Mark" Then
                If val IsNot Nothing Then
                    If CInt(val) < 0 Then
                        backBrush = New SolidBrush(Color.Red)
                        foreBrush = New SolidBrush(Color.White)
                    End If
                End If
            ElseIf MyBase.HeaderText = "Out Of" Then
                If val IsNot Nothing Then
                    If CInt(val) < 0 Then
                        backBrush = New SolidBrush(Color.Red)
                        foreBrush = New SolidBrush(Color.White)
                    End If
                End If
            ElseIf MyBase.HeaderText = "% Weight" Then
                If val IsNot Nothing Then
                    If CInt(val) < 0 Then
                        backBrush = New SolidBrush(Color.Red)
                        foreBrush = New SolidBrush(Color.White)
                    End If
                End If
            End If

        Catch ex As Exception

        Finally

            ' This runs in Finally, so the cell is still painted when a conversion such as CInt
            ' fails. The empty Catch swallows that error, and painting uses whichever brushes were
            ' chosen before it.
            MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
            ' The reference checks dispose only brushes made above, never the ones the grid passed
            ' in.
            If backBrush IsNot givenBack Then backBrush.Dispose()
            If foreBrush IsNot givenFore Then foreBrush.Dispose()

        End Try


    End Sub

End Class
