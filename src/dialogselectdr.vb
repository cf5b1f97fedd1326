' Lets the user choose how the main form's destination is set: either a fixed CQ call written
' straight into the main form, or a hand-off to one of two follow-up dialogs.
Option Strict On
Option Explicit On

Public Class DialogSelectDr

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If (RadioButtonYamakakeCq.Checked) Then

            FormMain.IntSelectDrMode = 2
            FormMain.TextBoxDvUrCall.Text = "CQCQCQ"
            FormMain.LabelDvUrCallName.Text = ""
            FormMain.TextBoxDvGatewayR2.Text = ""

        ElseIf (RadioButtonAreaCq.Checked) Then

            FormMain.IntSelectDrMode = 3

            Me.Close()
            DialogDrSet.ShowDialog()

        ElseIf (RadioButtonPersonalStation.Checked) Then
            Me.Close()
            DialogStationsList.ShowDialog()
        End If
        ' Every branch reaches this line, even when no radio button is checked, so OK is always
        ' reported.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
