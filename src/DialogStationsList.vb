''' <summary>
''' Shows a grid of stations read from StationsList.csv in the application folder, and lets the user
''' pick one into the main form's destination call fields. OK and a double-click on cell content
''' both do the picking. Each copies columns 0 and 1 to FormMain, resets its R1 and R2 boxes from
''' its stored options, and calls its SetDup. Whenever the dialog closes, the whole grid is written
''' back to the same file. Load and FormClosing share the Shift_JIS encoding and comma format, so
''' rows saved by one are read back by the other.
''' </summary>
Public Class DialogStationsList

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' With no current row, the Cells access throws and the handler returns early. An empty
            ' cell compares equal to "" in Visual Basic, so the copy is skipped and the dialog
            ' still closes with OK.
            If DataGridViewStationsList.CurrentRow.Cells(0).Value <> "" Then
                FormMain.TextBoxDvUrCall.Text = DataGridViewStationsList.CurrentRow.Cells(0).Value
                FormMain.LabelDvUrCallName.Text = DataGridViewStationsList.CurrentRow.Cells(1).Value
                ' The lines after Close still run inside this handler, so FormMain is updated even
                ' though closing has begun.
                Me.Close()
                'set rpt and dup
                FormMain.TextBoxDvAccessR1.Text = FormMain.StrOptionDvAccessCall
                FormMain.TextBoxDvGatewayR2.Text = FormMain.StrOptionDvGatewayCall
                'RPT1/2書き換え
                FormMain.SetDup()
            End If
        Catch ex As Exception
            ' Returning here skips setting DialogResult, so an error leaves the dialog open with
            ' no OK result.
            Return
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does the same pick as OK_Button_Click but never sets DialogResult.
    ''' </summary>
    Private Sub DataGridViewStationsList_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStationsList.CellContentDoubleClick
        Try
            If DataGridViewStationsList.CurrentRow.Cells(0).Value <> "" Then
                FormMain.TextBoxDvUrCall.Text = DataGridViewStationsList.CurrentRow.Cells(0).Value
                FormMain.LabelDvUrCallName.Text = DataGridViewStationsList.CurrentRow.Cells(1).Value
                Me.Close()
                'set rpt & dup
                FormMain.TextBoxDvAccessR1.Text = FormMain.StrOptionDvAccessCall
                FormMain.TextBoxDvGatewayR2.Text = FormMain.StrOptionDvGatewayCall
                'RPT1/2書き換え
                FormMain.SetDup()
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub DataGridViewStationsList_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStationsList.CellEndEdit
    End Sub

    Private Sub DataGridViewStationsList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStationsList.CellContentClick
    End Sub

    Private Sub DataGridViewStationsList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStationsList.CellDoubleClick
    End Sub

    Private Sub DialogStationsList_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Runs on every close, including Cancel, so grid edits and deletions are saved whichever
    ''' button is used.
    ''' </summary>
    Private Sub DialogStationsList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'テキスト文字列をファイルに書き込む
        'ファイルが既に存在している場合は、上書きする
        Using writer As New System.IO.StreamWriter(Application.StartupPath() & "\StationsList.csv", _
            False, _
            System.Text.Encoding.GetEncoding("shift_jis"))
            'ヘッダの書き込み
            '省略

            Dim countLine As Integer = DataGridViewStationsList.Rows.Count
            ' The blank row for entering new data is left out. For example, 3 stations give a
            ' Rows.Count of 4, so 3 lines are written.
            If DataGridViewStationsList.AllowUserToAddRows Then
                countLine = countLine - 1
            End If
            For idxRow As Integer = 0 To countLine - 1
                Dim lineArray As New System.Collections.Generic.List(Of String)
                For idxCol As Integer = 0 To DataGridViewStationsList.Columns.Count - 1
                    ' An empty cell is written as an empty field, so the memo stays in its column.
                    ' A text with a comma or a quote is quoted, as the Load parser reads it back.
                    If DataGridViewStationsList(idxCol, idxRow).Value <> Nothing Then
                        Dim cellText As String = DataGridViewStationsList(idxCol, idxRow).Value.ToString
                        ' For example, a text of a,"b is written as "a,""b", which the parser in
                        ' Load reads back as a,"b.
                        If cellText.Contains(",") Or cellText.Contains("""") Then cellText = """" & cellText.Replace("""", """""") & """"
                        lineArray.Add(cellText)
                    Else
                        lineArray.Add("")
                    End If
                Next
                writer.WriteLine(String.Join(",", lineArray))
            Next
        End Using
    End Sub

    Private Sub DialogStationsList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'テキスト文字列をファイルから読み込む
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
            (Application.StartupPath & "\StationsList.csv"), _
            System.Text.Encoding.GetEncoding("Shift_JIS"))
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters(",")
            Dim line() As String
            ' Clearing first keeps a reload from appending duplicate rows.
            DataGridViewStationsList.Rows.Clear()
            Do Until parser.EndOfData
                line = parser.ReadFields
                ' The fields fill the columns from left to right, with quotes already removed by
                ' the parser.
                DataGridViewStationsList.Rows.Add(line)
            Loop
        End Using
    End Sub

    Private Sub ToolStripMenuItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDelete.Click
        For Each row As DataGridViewRow In DataGridViewStationsList.SelectedRows
            ' The blank row for new data cannot be removed, so it is skipped even when selected.
            If Not row.IsNewRow Then DataGridViewStationsList.Rows.Remove(row)
        Next
    End Sub
End Class
