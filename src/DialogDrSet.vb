' Reads a repeater list CSV into a flat list of fields, builds a three-level tree from it, and
' copies the chosen entry's fields into the main form. On Load the path comes from the main form's
' saved option. On the first Activated with an empty tree, the list is read, and a file dialog
' appears only if no path is set. The browse button re-reads the list from a newly picked file.
' Both loaders fill csvRecords, which OK and double-click later scan by index to find the selected
' node's text and then read fields at fixed offsets after it. What gets copied depends on
' FormMain.IntSelectDrMode, and mode 3 also reads the access repeater name that a mode 4 or 5
' selection stores on the main form.
Imports Microsoft.VisualBasic.FileIO

Public Class DialogDrSet
    ''' <summary>
    ''' Every field of every CSV row, in file order, with row boundaries dropped. The tree builders
    ''' and the selection handlers locate values only by counting positions in this list, so it is
    ''' cleared before each reload.
    ''' </summary>
    Public csvRecords As New List(Of String)

    ''' <summary>
    ''' Called from Activated while the tree is empty. The file dialog appears only when both the
    ''' path box and the tree are empty, so a path restored in Load is opened directly. If the
    ''' dialog is cancelled, the path stays empty, the parser cannot open it, and the empty Catch
    ''' ends the method.
    ''' </summary>
    Private Sub PvRepeaterListOpen()
        'オブジェクトの生成
        Dim ofd As New OpenFileDialog()

        If TextBoxFilePathRepeaterList.Text = "" And TreeViewDrList.Nodes.Count = 0 Then

            ofd.Filter = _
                "CSVファイル(*.csv;*.CSV)|*.csv;*.CSV"
            'タイトルを設定します
            ofd.Title = "Please Open Repeaters List..."

            'ダイアログを表示する
            If ofd.ShowDialog() = DialogResult.OK Then
                TextBoxFilePathRepeaterList.Text = ofd.FileName
                FormMain.StrOptionDvRepeaterFilePath = TextBoxFilePathRepeaterList.Text
            End If
        End If

        TreeViewDrList.Nodes.Clear()

        Dim filePath As String = TextBoxFilePathRepeaterList.Text
        Dim filename As String = ""

        ' ファイル名部分まで取得する際
        Dim idx As Integer = filePath.LastIndexOf("\")
        If idx >= 0 Then
            filename = filePath.Substring(idx + 1)
        End If

        ' Any failure here, such as a missing file, a malformed row or a field read past the end,
        ' is swallowed by the empty Catch, leaving whatever nodes were already added.
        Try
            ' 指定されたCSVファイルをShift JISで開く
            Using csvFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath, System.Text.Encoding.GetEncoding(932))

            ' フィールドが文字で区切られていることを設定
            csvFile.TextFieldType = FileIO.FieldType.Delimited

            ' 区切り文字を指定
            csvFile.Delimiters = New String() {","}

            ' フィールドが""で囲まれていることを設定
            csvFile.HasFieldsEnclosedInQuotes = True

            ' フィールドの前後にある全ての空白を切り捨てることを設定
            csvFile.TrimWhiteSpace = True

            TreeViewDrList.Nodes.Clear()
            csvRecords.Clear()

            Dim currentRecords As String()
            Dim csvRecord As String
            ' フィールドを読み込み、末尾まで繰り返す
            While (Not csvFile.EndOfData)

                ' フィールドを読み込む
                currentRecords = csvFile.ReadFields()

                ' Rows are flattened into one list, and the tree loops below recover row positions
                ' purely by counting, so the offsets only line up when every row has 17 fields.
                For Each csvRecord In currentRecords
                    csvRecords.Add(csvRecord)
                Next
            End While

            Dim nodeRepeater As TreeNodeEx
            Dim nodeAccess, nodeGateway As TreeNodeEx
            Dim oldnodeR, oldnodeA, oldNodeG As String
            Dim searchR, searchA, searchG As Integer
            nodeRepeater = New TreeNodeEx(filename)
            ' The literal text "Nothing" seeds each previous-value tracker, so the first value
            ' compared is added unless its text is exactly "Nothing".
            oldnodeR = "Nothing"
            oldnodeA = "Nothing"
            oldNodeG = "Nothing"
            searchR = 0
            searchA = 0
            searchG = 0

            nodeRepeater.SubFoldersAdded = True
            TreeViewDrList.Nodes.Add(nodeRepeater)

            ' Step 16 plus searchR growing by one each pass moves the read index 17 at a time:
            ' 17+1=18, 33+2=35, 49+3=52, which is field 1 of rows 1, 2, 3 with row 0 (indices 0 to
            ' 16) skipped. A level-1 node is added when this field differs from the last one
            ' added, so only consecutive repeats are merged.
            For repeater = 17 To csvRecords.Count - 1 Step 16

                searchR += 1
                ' The read index outruns the loop variable, so this check stops reads past the end
                ' of the list.
                If repeater + searchR >= csvRecords.Count Then
                    searchR = 0
                    Exit For
                End If
                If csvRecords.Item(repeater + searchR) <> oldnodeR Then

                    nodeAccess = New TreeNodeEx(csvRecords.Item(repeater + searchR))
                    nodeAccess.SubFoldersAdded = True
                    nodeRepeater.Nodes.Add(nodeAccess)

                    oldnodeR = csvRecords.Item(repeater + searchR)

                    searchA = 0
                    ' Rescans every row from the start for the current level-1 value. The passes
                    ' read 19+1=20, 35+2=37 and so on, which is field 3 of each row; the test
                    ' reads two places back, field 1 of the same row, to keep only rows of the
                    ' current group.
                    For access = 19 To csvRecords.Count - 1 Step 16

                        searchA += 1
                        If access + searchA >= csvRecords.Count Then
                            ' Each scan starts again at row 1: the offset is reset before the scan
                            ' as well, since a short list can end the scan by the loop's bound.
                            searchA = 0
                            Exit For
                        End If
                        ' Both sides are always evaluated because And does not short-circuit; the
                        ' read two places back stays in range since the index is at least 20.
                        If csvRecords.Item(access + searchA) <> oldnodeA And csvRecords.Item(access + searchA - 2) = oldnodeR Then

                            nodeGateway = New TreeNodeEx(csvRecords.Item(access + searchA))
                            nodeGateway.SubFoldersAdded = True
                            nodeAccess.Nodes.Add(nodeGateway)

                            oldnodeA = csvRecords.Item(access + searchA)

                            searchG = 0
                            ' Third scan: the passes read 18+1=19, 34+2=36 and so on, which is
                            ' field 2 of each row, while the test reads one place ahead (the same
                            ' row's field 3) to gather rows whose field 3 equals the current
                            ' level-2 text.
                            For gateway = 18 To csvRecords.Count - 1 Step 16

                                searchG += 1
                                If gateway + searchG >= csvRecords.Count Then
                                    searchG = 0
                                    Exit For
                                End If
                                If csvRecords.Item(gateway + searchG) <> oldNodeG And csvRecords.Item(gateway + searchG + 1) = oldnodeA Then

                                    Dim nodeRepeaterCall As TreeNodeEx
                                    nodeRepeaterCall = New TreeNodeEx(csvRecords.Item(gateway + searchG))
                                    nodeRepeaterCall.SubFoldersAdded = True
                                    nodeGateway.Nodes.Add(nodeRepeaterCall)

                                    oldNodeG = csvRecords.Item(gateway + searchG)
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            ' Expands the file-name root added above so its level-1 nodes show; deeper levels stay
            ' collapsed.
            TreeViewDrList.TopNode.Expand()

            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Scans csvRecords for fields equal to the selected node's text and, by the main form's mode,
    ''' copies fields at fixed offsets after each match into the main form. Whatever happens inside,
    ''' the dialog then closes with OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim repeaterCnt, accessCnt As Integer
        Dim temp As Char
        Dim flag As Boolean

        Try
            ' And binds tighter than Or, so this reads as: text ending in 430 in any mode, or text
            ' ending in 1200 or 12 only in mode 3. For example, text ending in 1200 in mode 4
            ' falls to the ElseIf and shows the message.
            If TreeViewDrList.SelectedNode.Text Like "*430" Or (TreeViewDrList.SelectedNode.Text Like "*1200" Or TreeViewDrList.SelectedNode.Text Like "*12") And FormMain.IntSelectDrMode = 3 Then

                ' The loop variable is unused and repeaterCnt tracks the index by hand. The scan
                ' does not stop at a match, so each equal field reruns its branch and the last
                ' match wins. A match among the final few fields makes the offset reads run past
                ' the end, which ends the handler through the empty Catch.
                For Each repeater As String In csvRecords
                    If TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 2 Then

                        ' Close does not end this handler, so the main form is still updated
                        ' below.
                        Me.Close()
                        FormMain.TextBoxDvUrCall.Text = "CQCQCQ"
                        FormMain.LabelDvUrCallName.Text = "Yamakake CQ"

                    ElseIf TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 3 Then

                        Me.Close()
                        ' The field two after the match goes to the UR call box here; modes 4 and
                        ' 5 read offsets +2 to +5 into the access call, gateway call, frequency
                        ' and duplex setting.
                        FormMain.TextBoxDvUrCall.Text = csvRecords.Item(repeaterCnt + 2)
                        FormMain.LabelDvUrCallName.Text = csvRecords.Item(repeaterCnt)
                        ' Looks up the access repeater name that a mode 4 or 5 selection stored on
                        ' the main form. If that label has no equal field in the list, the gateway
                        ' box keeps its old value.
                        For Each accessR As String In csvRecords
                            If FormMain.LabelDvAccessRepeaterName.Text = csvRecords.Item(accessCnt) Then
                                FormMain.TextBoxDvGatewayR2.Text = csvRecords.Item(accessCnt + 3)
                                Exit For
                            End If
                            accessCnt += 1
                        Next
                        FormMain.StrDvGatewayRepeaterCall = ""
                        ' An 8-character call with one space at position 7 loses the space
                        ' ("ABCDEF G" → "ABCDEFG"). With two spaces only the first is kept ("ABCDE
                        ' G" → "ABCDE G"). Any other shape gives an empty string. flag starts False
                        ' for each match.
                        flag = False
                        For Each temp In csvRecords.Item(repeaterCnt + 2)
                            If csvRecords.Item(repeaterCnt + 2) Like "?????? ?" And temp <> " " _
                            Or csvRecords.Item(repeaterCnt + 2) Like "?????  ?" And flag = False Then
                                FormMain.StrDvGatewayRepeaterCall = FormMain.StrDvGatewayRepeaterCall & temp
                                If temp = " " Then
                                    flag = True
                                End If
                            End If
                        Next
                        ' The slash is added in every case, so a call that fits neither pattern
                        ' ends up as just "/".
                        FormMain.StrDvGatewayRepeaterCall = "/" & FormMain.StrDvGatewayRepeaterCall

                        ' Overwrites the UR call set from the same field a few lines above.
                        FormMain.TextBoxDvUrCall.Text = FormMain.StrDvGatewayRepeaterCall

                    ElseIf TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 4 Then

                        Me.Close()
                        FormMain.LabelDvAccessRepeaterName.Text = TreeViewDrList.SelectedNode.Text
                        ' With the CQCQCQ UR call the gateway box is cleared; otherwise it gets
                        ' the +3 field. Every other assignment is the same in both arms.
                        If FormMain.TextBoxDvUrCall.Text = "CQCQCQ" Then
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = ""
                            ' The string is converted implicitly to Decimal, so a non-numeric
                            ' field or a value outside the control's range throws. The label keeps
                            ' the first 7 characters, e.g. 123.45678 shows as 123.456, and a
                            ' shorter field throws.
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        Else
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = csvRecords.Item(repeaterCnt + 3)
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        End If

                    ElseIf TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 5 Then

                        ' Mode 5 performs exactly the same copy as mode 4.
                        Me.Close()
                        FormMain.LabelDvAccessRepeaterName.Text = TreeViewDrList.SelectedNode.Text
                        If FormMain.TextBoxDvUrCall.Text = "CQCQCQ" Then
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = ""
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        Else
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = csvRecords.Item(repeaterCnt + 3)
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        End If
                    End If

                    repeaterCnt += 1
                Next

            ElseIf (TreeViewDrList.SelectedNode.Text Like "*1200" Or TreeViewDrList.SelectedNode.Text Like "*12") And (FormMain.IntSelectDrMode = 4 Or FormMain.IntSelectDrMode = 5) Then

                ' Nodes ending in 1200 or 12 are refused in modes 4 and 5; any other combination
                ' falls through with no change to the main form.
                MsgBox("Select 430MHzRepeater.", MsgBoxStyle.Critical, "Can't select the Repeater...")

            End If
        Catch
        End Try

        ' Reached after every outcome, including a swallowed exception or no match at all, so the
        ' caller sees OK even when nothing was copied.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Leaves the main form untouched; only OK, double-click and the browse button write to it.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Always asks for a file, unlike the Activated path, and stores the new path in the main form
    ''' only when the user confirms. On cancel the current path is re-read, so the tree and
    ''' csvRecords are rebuilt from the old file. Parsing and tree building below match
    ''' PvRepeaterListOpen step for step.
    ''' </summary>
    Private Sub ButtonFilePathRepeaterListOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFilePathRepeaterListOpen.Click
        'オブジェクトの生成
        Dim ofd As New OpenFileDialog()
        ofd.Filter = _
            "CSVファイル(*.csv;*.CSV)|*.csv;*.CSV"
        'タイトルを設定します
        ofd.Title = "Please Open Repeaters List..."

        'ダイアログを表示する
        If ofd.ShowDialog() = DialogResult.OK Then
            TextBoxFilePathRepeaterList.Text = ofd.FileName
            FormMain.StrOptionDvRepeaterFilePath = TextBoxFilePathRepeaterList.Text
        End If

        Dim filePath As String = TextBoxFilePathRepeaterList.Text
        Dim filename As String = ""

        ' ファイル名部分まで取得する際
        Dim idx As Integer = filePath.LastIndexOf("\")
        If idx >= 0 Then
            filename = filePath.Substring(idx + 1)
        End If

        ' As in PvRepeaterListOpen, any failure ends the method silently with a partly built tree.
        Try
            ' 指定されたCSVファイルをShift JISで開く
            Using csvFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath, System.Text.Encoding.GetEncoding(932))

            ' フィールドが文字で区切られていることを設定
            csvFile.TextFieldType = FileIO.FieldType.Delimited

            ' 区切り文字を指定
            csvFile.Delimiters = New String() {","}

            ' フィールドが""で囲まれていることを設定
            csvFile.HasFieldsEnclosedInQuotes = True

            ' フィールドの前後にある全ての空白を切り捨てることを設定
            csvFile.TrimWhiteSpace = True

            TreeViewDrList.Nodes.Clear()
            csvRecords.Clear()

            Dim currentRecords As String()
            Dim csvRecord As String
            ' フィールドを読み込み、末尾まで繰り返す
            While (Not csvFile.EndOfData)

                ' フィールドを読み込む
                currentRecords = csvFile.ReadFields()

                For Each csvRecord In currentRecords
                    csvRecords.Add(csvRecord)
                Next
            End While

            Dim nodeRepeater As TreeNodeEx
            Dim nodeAccess, nodeGateway As TreeNodeEx
            Dim oldnodeR, oldnodeA, oldNodeG As String
            Dim searchR, searchA, searchG As Integer
            nodeRepeater = New TreeNodeEx(filename)
            oldnodeR = "Nothing"
            oldnodeA = "Nothing"
            oldNodeG = "Nothing"
            searchR = 0
            searchA = 0
            searchG = 0

            nodeRepeater.SubFoldersAdded = True
            TreeViewDrList.Nodes.Add(nodeRepeater)

            ' Same 17-field stride: field 1 of each row at indices 18, 35, 52 and so on.
            For repeater = 17 To csvRecords.Count - 1 Step 16

                searchR += 1
                If repeater + searchR >= csvRecords.Count Then
                    searchR = 0
                    Exit For
                End If
                If csvRecords.Item(repeater + searchR) <> oldnodeR Then

                    nodeAccess = New TreeNodeEx(csvRecords.Item(repeater + searchR))
                    nodeAccess.SubFoldersAdded = True
                    nodeRepeater.Nodes.Add(nodeAccess)

                    oldnodeR = csvRecords.Item(repeater + searchR)

                    searchA = 0
                    ' Field 3 of each row at 20, 37 and so on, filtered by the same row's field 1.
                    For access = 19 To csvRecords.Count - 1 Step 16

                        searchA += 1
                        If access + searchA >= csvRecords.Count Then
                            searchA = 0
                            Exit For
                        End If
                        If csvRecords.Item(access + searchA) <> oldnodeA And csvRecords.Item(access + searchA - 2) = oldnodeR Then

                            nodeGateway = New TreeNodeEx(csvRecords.Item(access + searchA))
                            nodeGateway.SubFoldersAdded = True
                            nodeAccess.Nodes.Add(nodeGateway)

                            oldnodeA = csvRecords.Item(access + searchA)

                            searchG = 0
                            ' Field 2 of each row at 19, 36 and so on, filtered by the same row's
                            ' field 3.
                            For gateway = 18 To csvRecords.Count - 1 Step 16

                                searchG += 1
                                If gateway + searchG >= csvRecords.Count Then
                                    searchG = 0
                                    Exit For
                                End If
                                If csvRecords.Item(gateway + searchG) <> oldNodeG And csvRecords.Item(gateway + searchG + 1) = oldnodeA Then

                                    Dim nodeRepeaterCall As TreeNodeEx
                                    nodeRepeaterCall = New TreeNodeEx(csvRecords.Item(gateway + searchG))
                                    nodeRepeaterCall.SubFoldersAdded = True
                                    nodeGateway.Nodes.Add(nodeRepeaterCall)

                                    oldNodeG = csvRecords.Item(gateway + searchG)
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            TreeViewDrList.TopNode.Expand()

            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same matching and copying as OK_Button_Click, but with no final close. The dialog closes
    ''' only inside a matching branch, so double-clicking an unmatched or refused node leaves it
    ''' open, and DialogResult is never set to OK here.
    ''' </summary>
    Private Sub TreeViewDrList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewDrList.MouseDoubleClick
        Dim repeaterCnt, accessCnt As Integer
        Dim temp As Char
        Dim flag As Boolean

        Try
            ' Same precedence as in OK_Button_Click: 430 in any mode, or 1200 and 12 only in mode
            ' 3.
            If TreeViewDrList.SelectedNode.Text Like "*430" Or (TreeViewDrList.SelectedNode.Text Like "*1200" Or TreeViewDrList.SelectedNode.Text Like "*12") And FormMain.IntSelectDrMode = 3 Then

                For Each repeater As String In csvRecords
                    If TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 2 Then

                        Me.Close()
                        FormMain.TextBoxDvUrCall.Text = "CQCQCQ"
                        FormMain.LabelDvUrCallName.Text = "Yamakake CQ"

                    ElseIf TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 3 Then

                        Me.Close()
                        FormMain.TextBoxDvUrCall.Text = csvRecords.Item(repeaterCnt + 2)
                        FormMain.LabelDvUrCallName.Text = csvRecords.Item(repeaterCnt)
                        For Each accessR As String In csvRecords
                            If FormMain.LabelDvAccessRepeaterName.Text = csvRecords.Item(accessCnt) Then
                                FormMain.TextBoxDvGatewayR2.Text = csvRecords.Item(accessCnt + 3)
                                Exit For
                            End If
                            accessCnt += 1
                        Next
                        FormMain.StrDvGatewayRepeaterCall = ""
                        flag = False
                        ' Uses the same space-dropping rule as OK_Button_Click for the gateway
                        ' call.
                        For Each temp In csvRecords.Item(repeaterCnt + 2)
                            If csvRecords.Item(repeaterCnt + 2) Like "?????? ?" And temp <> " " _
                            Or csvRecords.Item(repeaterCnt + 2) Like "?????  ?" And flag = False Then
                                FormMain.StrDvGatewayRepeaterCall = FormMain.StrDvGatewayRepeaterCall & temp
                                If temp = " " Then
                                    flag = True
                                End If
                            End If
                        Next
                        FormMain.StrDvGatewayRepeaterCall = "/" & FormMain.StrDvGatewayRepeaterCall

                        FormMain.TextBoxDvUrCall.Text = FormMain.StrDvGatewayRepeaterCall

                    ElseIf TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 4 Then

                        Me.Close()
                        FormMain.LabelDvAccessRepeaterName.Text = TreeViewDrList.SelectedNode.Text
                        If FormMain.TextBoxDvUrCall.Text = "CQCQCQ" Then
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = ""
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        Else
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = csvRecords.Item(repeaterCnt + 3)
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        End If

                    ElseIf TreeViewDrList.SelectedNode.Text = csvRecords.Item(repeaterCnt) And FormMain.IntSelectDrMode = 5 Then

                        Me.Close()
                        FormMain.LabelDvAccessRepeaterName.Text = TreeViewDrList.SelectedNode.Text
                        If FormMain.TextBoxDvUrCall.Text = "CQCQCQ" Then
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = ""
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        Else
                            FormMain.TextBoxDvAccessR1.Text = csvRecords.Item(repeaterCnt + 2)
                            FormMain.TextBoxDvGatewayR2.Text = csvRecords.Item(repeaterCnt + 3)
                            FormMain.NumericUpDownFreq.Value = csvRecords.Item(repeaterCnt + 4)
                            FormMain.LabelDvRepeaterFreq.Text = csvRecords.Item(repeaterCnt + 4).Substring(0, 7)
                            FormMain.StrOptionDvAccessCall = csvRecords.Item(repeaterCnt + 2)
                            FormMain.StrOptionDvGatewayCall = csvRecords.Item(repeaterCnt + 3)
                            FormMain.StrOptionDvRepeaterDup = csvRecords.Item(repeaterCnt + 5)
                            FormMain.SetDup()
                        End If
                    End If

                    repeaterCnt += 1
                Next

            ElseIf (TreeViewDrList.SelectedNode.Text Like "*1200" Or TreeViewDrList.SelectedNode.Text Like "*12") And (FormMain.IntSelectDrMode = 4 Or FormMain.IntSelectDrMode = 5) Then

                MsgBox("Select 430MHzRepeater.", MsgBoxStyle.Critical, "Can't select the Repeater...")

            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Activated fires whenever the dialog regains focus; the node-count check makes the list load
    ''' only while the tree is empty. In modes other than 3, 4 and 5 the dialog closes right after
    ''' loading.
    ''' </summary>
    Private Sub DialogDrSet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If TreeViewDrList.Nodes.Count = 0 Then
            PvRepeaterListOpen()

            If FormMain.IntSelectDrMode <> 3 And FormMain.IntSelectDrMode <> 4 And FormMain.IntSelectDrMode <> 5 Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Load runs before the first Activated, so the saved path is already in the box and
    ''' PvRepeaterListOpen opens it without prompting.
    ''' </summary>
    Private Sub DialogDrSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxFilePathRepeaterList.Text = FormMain.StrOptionDvRepeaterFilePath
    End Sub

    ''' <summary>
    ''' Selecting a node by itself changes nothing; only OK or a double-click acts on the selection.
    ''' </summary>
    Private Sub TreeViewDrList_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDrList.AfterSelect

    End Sub
End Class
