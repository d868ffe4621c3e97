' Closes the form from its exit button, and clears any text selection in the info box when the
' form loads.
Imports selmevio.brataNo

Public Class WhatIsNewForm
    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub WhatIsNewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_Info.SelectionLength = 0
    End Sub
End Class
