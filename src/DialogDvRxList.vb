''' <summary>
''' Lets the user pick a received station from the grid and copy it into the main form.
''' Double-clicking a cell or pressing Select reads the second column of the current row into
''' FormMain's UR call box and puts FormMain's gateway call option into its R2 box. It then hides
''' the dialog without disposing it. Close also just hides it, and Clear List empties the grid.
''' </summary>
Public Class DialogDvRxList

    Private Sub DataGridViewDvRxList_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewDvRxList.CellContentDoubleClick
        Dim callsign As String

        ' Get send call sign
        Try
            ' Any error reading the cell, such as having no current row, exits with FormMain
            ' unchanged.
            callsign = DataGridViewDvRxList.CurrentRow.Cells(1).Value

        Catch ex As Exception

            Exit Sub

        End Try

        ' A Nothing cell value also equals "" in Visual Basic, so blank rows copy nothing.
        If callsign = "" Then

            Exit Sub
        End If

        ' Set send call sign to TextBox on DStar Monitor View
        FormMain.TextBoxDvUrCall.Text = callsign
        FormMain.TextBoxDvGatewayR2.Text = FormMain.StrOptionDvGatewayCall

        ' Close Dialog
        Me.Visible = False
    End Sub

    Private Sub DialogDvRxList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DataGridViewDvRxList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewDvRxList.CellContentClick

    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click

        Me.Visible = False

    End Sub

    Private Sub Select_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_Button.Click


        Dim callsign As String

        ' Get send call sign
        Try
            callsign = DataGridViewDvRxList.CurrentRow.Cells(1).Value

        Catch ex As Exception

            Exit Sub

        End Try

        If callsign = "" Then

            Exit Sub
        End If

        ' Set send call sign to TextBox on DStar Monitor View
        FormMain.TextBoxDvUrCall.Text = callsign
        FormMain.TextBoxDvGatewayR2.Text = FormMain.StrOptionDvGatewayCall

        ' Close Dialog
        Me.Visible = False


    End Sub

    Private Sub ButtonClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearList.Click
        If DataGridViewDvRxList.Rows.Count > 0 Then
            For i As Integer = 0 To DataGridViewDvRxList.Rows.Count - 1
                ' The loop bound is fixed when the loop starts, so removing index 0 that many
                ' times deletes every row as the remaining rows shift up.
                DataGridViewDvRxList.Rows.RemoveAt(0)
            Next
        End If

    End Sub
End Class
