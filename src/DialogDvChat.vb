''' <summary>
''' Keeps a list of preset chat messages in a combo box and sends typed text to the radio over
''' FormMain's serial port. Presets load from dvchattext.ini beside the executable when the form
''' loads with an empty list, and are written back whenever the form closes. Every outgoing frame is
''' FormMain.header, a short command body, then FormMain.footer. Sending a message writes the text
''' frame and then a signal frame through PvChatSignalTx. TimerSignalTxOff later writes the matching
''' off frame and turns FormMain.TimerGetSignal back on, which PvChatSignalTx turned off, so that
''' timer stays off between the two signal frames.
''' </summary>
Public Class DialogDvChat
    ''' <summary>
    ''' Slots 1 to 10 take the first ten combo box items at save time and hold the values read back
    ''' from the file; after a save, unused slots are empty strings.
    ''' </summary>
    Public StrOptionDvChatText1 As String
    Public StrOptionDvChatText2 As String
    Public StrOptionDvChatText3 As String
    Public StrOptionDvChatText4 As String
    Public StrOptionDvChatText5 As String
    Public StrOptionDvChatText6 As String
    Public StrOptionDvChatText7 As String
    Public StrOptionDvChatText8 As String
    Public StrOptionDvChatText9 As String
    Public StrOptionDvChatText10 As String
    ''' <summary>
    ''' Slot numbers 1 to 10 match both the field suffix and the DVCHATTEXTn key in the file.
    ''' </summary>
    Public Const OPTION_DV_CHAT_TEXT1 As Integer = 1
    Public Const OPTION_DV_CHAT_TEXT2 As Integer = 2
    Public Const OPTION_DV_CHAT_TEXT3 As Integer = 3
    Public Const OPTION_DV_CHAT_TEXT4 As Integer = 4
    Public Const OPTION_DV_CHAT_TEXT5 As Integer = 5
    Public Const OPTION_DV_CHAT_TEXT6 As Integer = 6
    Public Const OPTION_DV_CHAT_TEXT7 As Integer = 7
    Public Const OPTION_DV_CHAT_TEXT8 As Integer = 8
    Public Const OPTION_DV_CHAT_TEXT9 As Integer = 9
    Public Const OPTION_DV_CHAT_TEXT10 As Integer = 10
    '-----------------------------------------------------------------------
    Public Sub PlSaveDvChatText()
        ' Index 0 is never filled; the ten lines go to indices 1 to 10.
        Dim StrOptionwk1(0 To OPTION_DV_CHAT_TEXT10) As String
        Dim I As Integer
        '
        For I = 0 To ComboBoxMsgSelector.Items.Count Step 1
            Select Case I
                Case 0
                    StrOptionDvChatText1 = ""
                    StrOptionDvChatText2 = ""
                    StrOptionDvChatText3 = ""
                    StrOptionDvChatText4 = ""
                    StrOptionDvChatText5 = ""
                    StrOptionDvChatText6 = ""
                    StrOptionDvChatText7 = ""
                    StrOptionDvChatText8 = ""
                    StrOptionDvChatText9 = ""
                    StrOptionDvChatText10 = ""

                Case OPTION_DV_CHAT_TEXT1
                    StrOptionDvChatText1 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT2
                    StrOptionDvChatText2 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT3
                    StrOptionDvChatText3 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT4
                    StrOptionDvChatText4 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT5
                    StrOptionDvChatText5 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT6
                    StrOptionDvChatText6 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT7
                    StrOptionDvChatText7 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT8
                    StrOptionDvChatText8 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT9
                    StrOptionDvChatText9 = ComboBoxMsgSelector.Items.Item(I - 1)
                Case OPTION_DV_CHAT_TEXT10
                    StrOptionDvChatText10 = ComboBoxMsgSelector.Items.Item(I - 1)
            End Select
        Next

        ' The file is deleted first because each line below is appended to it; a deletion error is
        ' only shown, and saving goes on.
        Try
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\dvchattext.ini")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' All ten keys are written, empty ones included, each as its own appended write; a failed
        ' write is shown and the loop moves on to the next line.
        For I = OPTION_DV_CHAT_TEXT1 To OPTION_DV_CHAT_TEXT10 Step 1
            Select Case I
                Case OPTION_DV_CHAT_TEXT1
                    StrOptionwk1(I) = "DVCHATTEXT1=" & StrOptionDvChatText1
                Case OPTION_DV_CHAT_TEXT2
                    StrOptionwk1(I) = "DVCHATTEXT2=" & StrOptionDvChatText2
                Case OPTION_DV_CHAT_TEXT3
                    StrOptionwk1(I) = "DVCHATTEXT3=" & StrOptionDvChatText3
                Case OPTION_DV_CHAT_TEXT4
                    StrOptionwk1(I) = "DVCHATTEXT4=" & StrOptionDvChatText4
                Case OPTION_DV_CHAT_TEXT5
                    StrOptionwk1(I) = "DVCHATTEXT5=" & StrOptionDvChatText5
                Case OPTION_DV_CHAT_TEXT6
                    StrOptionwk1(I) = "DVCHATTEXT6=" & StrOptionDvChatText6
                Case OPTION_DV_CHAT_TEXT7
                    StrOptionwk1(I) = "DVCHATTEXT7=" & StrOptionDvChatText7
                Case OPTION_DV_CHAT_TEXT8
                    StrOptionwk1(I) = "DVCHATTEXT8=" & StrOptionDvChatText8
                Case OPTION_DV_CHAT_TEXT9
                    StrOptionwk1(I) = "DVCHATTEXT9=" & StrOptionDvChatText9
                Case OPTION_DV_CHAT_TEXT10
                    StrOptionwk1(I) = "DVCHATTEXT10=" & StrOptionDvChatText10
            End Select
            Try
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\dvchattext.ini", StrOptionwk1(I) + vbNewLine, True)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next I
    End Sub
    '-----------------------------------------------------------------------
    Public Sub PlLoadDvChatText()
        Dim ix As Integer
        Dim readLine As String
        Dim idxEqual As Integer
        Dim StrChatText() As String
        Dim StrPrcText() As String

        ' A missing file is replaced by an empty one and nothing loads; other read errors are not
        ' caught here.
        Try
            StrPrcText = System.IO.File.ReadAllLines(Application.StartupPath & "\dvchattext.ini")
        Catch ex As System.IO.FileNotFoundException
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\dvchattext.ini", "", False)
            Return
        End Try

        ReDim StrChatText(OPTION_DV_CHAT_TEXT10)
        ix = OPTION_DV_CHAT_TEXT1
        ' Each line yields the text after its first equals sign; a line without one yields the
        ' whole line, since InStr returns 0 and Mid then starts at 1. The first empty value ends
        ' loading, which fits the save order where filled slots come first.
        For Each readLine In StrPrcText
            StrChatText(ix) = readLine
            idxEqual = InStr(StrChatText(ix), "=")
            StrChatText(ix) = Mid(StrChatText(ix), idxEqual + 1)
            If StrChatText(ix) = "" Then
                Exit For
            End If
            Select Case ix
                Case OPTION_DV_CHAT_TEXT1
                    StrOptionDvChatText1 = StrChatText(ix)
                    ' Each item goes to the top, so the list shows the file in reverse order:
                    ' lines A, B, C appear as C, B, A.
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText1)
                Case OPTION_DV_CHAT_TEXT2
                    StrOptionDvChatText2 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText2)
                Case OPTION_DV_CHAT_TEXT3
                    StrOptionDvChatText3 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText3)
                Case OPTION_DV_CHAT_TEXT4
                    StrOptionDvChatText4 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText4)
                Case OPTION_DV_CHAT_TEXT5
                    StrOptionDvChatText5 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText5)
                Case OPTION_DV_CHAT_TEXT6
                    StrOptionDvChatText6 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText6)
                Case OPTION_DV_CHAT_TEXT7
                    StrOptionDvChatText7 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText7)
                Case OPTION_DV_CHAT_TEXT8
                    StrOptionDvChatText8 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText8)
                Case OPTION_DV_CHAT_TEXT9
                    StrOptionDvChatText9 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText9)
                Case OPTION_DV_CHAT_TEXT10
                    StrOptionDvChatText10 = StrChatText(ix)
                    ComboBoxMsgSelector.Items.Insert(0, StrOptionDvChatText10)
            End Select
            ix = ix + 1
            ' At most ten lines are read, whatever the file holds.
            If ix = OPTION_DV_CHAT_TEXT10 + 1 Then
                Exit For
            End If
        Next readLine
    End Sub
    '-----------------------------------------------------------------------
    Private Sub PvChatSignalTx()

        ' Turned off before the write and turned on again only in TimerSignalTxOff_Tick.
        FormMain.TimerGetSignal.Enabled = False
        Dim newItems As New List(Of Byte)
        ' This body and the one in TimerSignalTxOff_Tick differ only in their last byte, &H1 here
        ' and &H0 there.
        Dim bufferSignalTx() As Byte = New Byte() {&H1C, &H0, &H1}

        '
        Try
            newItems.InsertRange(0, FormMain.header)
            newItems.AddRange(bufferSignalTx)
            newItems.AddRange(FormMain.footer)
            FormMain.SerialPort1.Write(newItems.ToArray, 0, newItems.Count)
            ' TimerSignalTxOff (1000 ms) sends the matching off frame about one second later and
            ' turns TimerGetSignal on again.
            TimerSignalTxOff.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub DialogDvChat_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Keeps FormMain's checkbox in step however the dialog is closed.
        FormMain.CheckBoxDvChatOnOff.Checked = False
    End Sub

    Private Sub ButtonMsgSend_Click(sender As Object, e As EventArgs) Handles ButtonMsgSend.Click
        ' Hiragana becomes katakana, then full-width becomes half-width. Narrowing can split a
        ' voiced kana into two characters, so the text may exceed the 19-character MaxLength,
        ' which limits only typed input.
        ' Writing the text back fires TextChanged, which sets the button to "Send?" and starts
        ' TimerBlink again.
        TextBoxSendChat.Text = StrConv(StrConv(TextBoxSendChat.Text, vbKatakana), vbNarrow)

        Dim newItems As New List(Of Byte)
        ' Command bytes placed between the header and the encoded text.
        Dim bufferSetData() As Byte = New Byte() {&H1F, &H2}
        Dim bufferSendChat() As Byte
        Dim StrSendChat As String

        Delay(50)
        '
        StrSendChat = TextBoxSendChat.Text + " "                        ' append space at the end of string
        ' Shift-JIS, the radio's character set: half-width katakana are single bytes &HA1 to &HDF,
        ' and every byte is sent.
        bufferSendChat = System.Text.Encoding.GetEncoding(932).GetBytes(StrSendChat)
        '
        Try
            ' Frame layout: header, &H1F &H2, the encoded text with its trailing space, footer.
            newItems.InsertRange(0, FormMain.header)
            newItems.AddRange(bufferSetData)
            newItems.AddRange(bufferSendChat)
            newItems.AddRange(FormMain.footer)
            Delay(50)

            FormMain.SerialPort1.Write(newItems.ToArray, 0, newItems.Count)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Nothing was sent: no TX, no log, and the text stays for another try.
            Return
        End Try
        Delay(50)

        ' The signal frame goes out only after the text frame was written without an exception.
        PvChatSignalTx()

        ' New entries are prepended, so the newest line is at the top. The entry records the
        ' converted text, which is still in the box at this point.
        RichTextBoxReceiveChat.Text = FormMain.TextBoxDvMyCall.Text & "(" & Now & "):" + TextBoxSendChat.Text + vbCrLf & RichTextBoxReceiveChat.Text
        ' Clearing the box fires TextChanged, which sets "Send?" and starts TimerBlink, so the
        ' next three lines must come after it to leave the button showing "Sent" with blinking
        ' stopped.
        TextBoxSendChat.Text = ""
        ButtonMsgSend.ForeColor = Color.Black
        ButtonMsgSend.Text = "Sent"

        FormMain.TimerBlink.Enabled = False
        '
    End Sub

    Private Sub TextBoxSendChat_Enter(sender As Object, e As EventArgs) Handles TextBoxSendChat.Enter
    End Sub

    Private Sub TextBoxSendChat_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSendChat.TextChanged
        ' Any change to the text marks the message as unsent, including changes made by code such
        ' as the conversion in ButtonMsgSend_Click.
        ButtonMsgSend.Text = "Send?"
        ButtonMsgSend.Enabled = True
        FormMain.TimerBlink.Enabled = True
    End Sub

    Private Sub ComboBoxMsgSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxMsgSelector.SelectedIndexChanged
        ' Picking a preset fills the send box, and through TextChanged this marks the message
        ' unsent.
        TextBoxSendChat.Text = CStr(ComboBoxMsgSelector.SelectedItem)
    End Sub

    Private Sub ButtonMsgSend_Enter(sender As Object, e As EventArgs) Handles ButtonMsgSend.Enter
    End Sub

    Private Sub ButtonMsgSend_KeyDown(sender As Object, e As KeyEventArgs) Handles ButtonMsgSend.KeyDown
    End Sub

    Private Sub ButtonMsgSend_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ButtonMsgSend.KeyPress
    End Sub

    Private Sub ButtonMsgSend_KeyUp(sender As Object, e As KeyEventArgs) Handles ButtonMsgSend.KeyUp
    End Sub

    Private Sub DialogDvChat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saving on every close writes additions and deletions made in the list to the file.
        Call PlSaveDvChatText()
    End Sub

    Private Sub DialogDvChat_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loading only into an empty list keeps the presets from being added twice if the form
        ' loads with items already in it.
        If ComboBoxMsgSelector.Items.Count = 0 Then
            Call PlLoadDvChatText()
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub TimerSignalTxOff_Tick(sender As Object, e As EventArgs) Handles TimerSignalTxOff.Tick
        Dim newItems As New List(Of Byte)
        Dim bufferSignalTxOff() As Byte = New Byte() {&H1C, &H0, &H0}
        '
        Try
            newItems.InsertRange(0, FormMain.header)
            newItems.AddRange(bufferSignalTxOff)
            newItems.AddRange(FormMain.footer)
            FormMain.SerialPort1.Write(newItems.ToArray, 0, newItems.Count)
            ' Disabling itself makes the timer fire once; if Write throws, these two lines are
            ' skipped and the timer fires again on its next tick.
            TimerSignalTxOff.Enabled = False
            FormMain.TimerGetSignal.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Dim comboboxItemCount As Integer = ComboBoxMsgSelector.Items.Count
        Dim duplicateFlag As Boolean = False
        '
        If ComboBoxMsgSelector.Text = "" Then
            Exit Sub
        End If
        '
        For I = 0 To comboboxItemCount - 1
            ' The text is compared against every item. The list has no size limit, but a save
            ' keeps only the top ten items.
            If ComboBoxMsgSelector.Text = ComboBoxMsgSelector.Items.Item(I) Then
                duplicateFlag = True
            End If
        Next
        '
        If duplicateFlag = False Then
            ' New presets go to the top, which is also the first slot written on save.
            ComboBoxMsgSelector.Items.Insert(0, ComboBoxMsgSelector.Text)
        Else
            MsgBox("This is a duplicate Message.", MsgBoxStyle.Critical, "Can't add the Message...")
        End If
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        ComboBoxMsgSelector.Items.Remove(ComboBoxMsgSelector.SelectedItem)
    End Sub
End Class
