''' <summary>
''' The About dialog of Help > About and the tray menu.
''' </summary>
Public Class Form2
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
