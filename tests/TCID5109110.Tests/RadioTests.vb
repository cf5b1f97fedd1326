''' <summary>
''' The chat on the air and the stations heard, with the test playing the radio.
''' </summary>
Public Class RadioTests
    ''' <summary>
    ''' Each test starts from the state Ui.Reset leaves, which also drops bytes waiting at the
    ''' radio's end of the line.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
    End Sub

    ''' <summary>
    ''' The chat presets as the combo box lists them, read on the UI thread.
    ''' </summary>
    Private Shared Function Presets() As String()
        Return Ui.Run(Function() Ui.Forms.DialogDvChat.ComboBoxMsgSelector.Items.Cast(Of String).ToArray)
    End Function

    ''' <summary>
    ''' The box lists the two ini presets in reverse file order. Choosing one fills the send box and
    ''' sets the button to "Send?", which TimerBlink turns red and black in turn. Adding empty text
    ''' opens no box, so it can be run, while a duplicate shows one and is posted. The new preset
    ''' goes to the front.
    ''' </summary>
    <Fact>
    Public Sub ChatKeepsPresetsSendsOnTheAirAndStillHears()
        Dim ini As String = Ui.FileBesideProgram("dvchattext.ini", "DVCHATTEXT1=Hello" & vbCrLf & "DVCHATTEXT2=QRZ?" & vbCrLf)
        Ui.Run(Sub()
                   Ui.Forms.FormMain.TextBoxDvMyCall.Text = "JA1ABC"
                   Ui.Forms.FormMain.CheckBoxDvChatOnOff.Checked = True
               End Sub)
        Ui.WaitFor(Function() Ui.Forms.DialogDvChat.Visible, "the chat")
        Assert.Equal({"QRZ?", "Hello"}, Presets())

        Ui.Run(Sub() Ui.Forms.DialogDvChat.ComboBoxMsgSelector.SelectedItem = "QRZ?")
        Assert.Equal({"QRZ?", "Send?"}, Ui.Run(Function() {Ui.Forms.DialogDvChat.TextBoxSendChat.Text, Ui.Forms.DialogDvChat.ButtonMsgSend.Text}))
        Ui.WaitFor(Function() Ui.Forms.DialogDvChat.ButtonMsgSend.ForeColor = Color.Red, "Send? to blink")
        Ui.Run(Sub() Ui.Forms.DialogDvChat.ButtonDelete.PerformClick())
        Ui.Run(Sub()
                   Ui.Forms.DialogDvChat.ComboBoxMsgSelector.Text = ""
                   Ui.Forms.DialogDvChat.ButtonAdd.PerformClick()
               End Sub)
        Ui.Post(Sub()
                    Ui.Forms.DialogDvChat.ComboBoxMsgSelector.Text = "Hello"
                    Ui.Forms.DialogDvChat.ButtonAdd.PerformClick()
                End Sub)
        Assert.Equal("Can't add the Message...", Ui.AnswerMessageBox())
        Ui.Run(Sub()
                   Ui.Forms.DialogDvChat.ComboBoxMsgSelector.Text = "73 GL"
                   Ui.Forms.DialogDvChat.ButtonAdd.PerformClick()
               End Sub)
        Assert.Equal({"73 GL", "Hello"}, Presets())

        ' The hiragana go out as half-width katakana in Shift-JIS with a trailing space, in frame
        ' 1F 02. Transmit on 1C 00 01 and off 1C 00 00 follow, then the log starts with the own
        ' call and blinking stops.
        Ui.Run(Sub()
                   Ui.Forms.DialogDvChat.TextBoxSendChat.Text = "CQ すせた"
                   Ui.Forms.DialogDvChat.ButtonMsgSend.PerformClick()
               End Sub)
        Assert.Equal(Ui.Frame(Ui.ToRadio, &H1F, &H2, Text.Encoding.GetEncoding(932).GetBytes("CQ ｽｾﾀ ")).Concat(Ui.Frame(Ui.ToRadio, &H1C, &H0, &H1)).Concat(Ui.Frame(Ui.ToRadio, &H1C, &H0, &H0)), Ui.ReadFrames(3))
        Dim log As String = Ui.Run(Function() Ui.Forms.DialogDvChat.RichTextBoxReceiveChat.Text)
        Assert.Matches("^JA1ABC\(.+\):CQ ｽｾﾀ", log)
        Assert.Equal({"Sent", "False"}, Ui.Run(Function() {Ui.Forms.DialogDvChat.ButtonMsgSend.Text, CStr(Ui.Forms.FormMain.TimerBlink.Enabled)}))

        ' In this heard message, after FE FE E0 86 and 20 01 01, the 20-byte text sits at offset 7
        ' and the caller at 27. With the note and FD that makes 40 bytes, which PvSignalRx
        ' accepts, and the text goes above the own message.
        Ui.WriteAtRadio(Ui.Frame(Ui.FromRadio, &H20, &H1, &H1, "Hello there         ", "JH1XYZ  ", "Taro"))
        Ui.WaitFor(Function() Ui.Forms.DialogDvChat.RichTextBoxReceiveChat.Text.StartsWith("JH1XYZ("), "the message heard after the chat")
        Assert.Matches("^JH1XYZ\(.+\):Hello there\r?\nJA1ABC", Ui.Run(Function() Ui.Forms.DialogDvChat.RichTextBoxReceiveChat.Text))

        ' Closing the chat unchecks the main window's box and writes the presets back in list
        ' order as numbered lines, the third empty.
        Ui.Run(Sub() Ui.Forms.DialogDvChat.ButtonClose.PerformClick())
        Ui.WaitFor(Function() Not Ui.Forms.FormMain.CheckBoxDvChatOnOff.Checked, "the chat box to uncheck")
        Assert.Equal({"DVCHATTEXT1=73 GL", "DVCHATTEXT2=Hello", "DVCHATTEXT3="}, IO.File.ReadAllLines(ini).Take(3))
    End Sub

    ''' <summary>
    ''' Only two of the four writes reach the list. The FB frame is shorter than 7 bytes and the
    ''' third has the radio-bound header, so PvSignalRx drops both. The heard call holds caller at
    ''' 9, note 17, UR 21, R1 29: 46 bytes. The message's first 12 bytes contain no FD, so they wait
    ''' in bufferSignalRx until the rest arrives.
    ''' </summary>
    <Fact>
    Public Sub HeardCallsFillTheRxListAndOneIsSelected()
        Ui.Run(Sub() Ui.Forms.FormMain.StrOptionDvGatewayCall = "JP1YIU G")
        Ui.WriteAtRadio(Ui.Frame(Ui.FromRadio, &H20, &H0, &H1, &H0, &H0, "JA1ABC  ", "Hana", "CQCQCQ  ", "JP1YIU A", "JP1YIU G"))
        Ui.WriteAtRadio(Ui.Frame(Ui.FromRadio, &HFB))
        Ui.WriteAtRadio(Ui.Frame(Ui.ToRadio, &H20, &H0, &H1, &H0, &H0, "JH1XYZ  ", "Taro", "CQCQCQ  ", "JP1YIU A", "JP1YIU G"))
        Dim message() As Byte = Ui.Frame(Ui.FromRadio, &H20, &H1, &H1, "Good morning        ", "JA1ABC  ", "Hana")
        Ui.WriteAtRadio(message.Take(12).ToArray)
        Thread.Sleep(400)
        Ui.WriteAtRadio(message.Skip(12).ToArray)
        Ui.WaitFor(Function() Ui.Forms.DialogDvRxList.DataGridViewDvRxList.Rows.Count > 0 AndAlso
                       CStr(Ui.Forms.DialogDvRxList.DataGridViewDvRxList(4, 0).Value) = "Good morning", "the message in the list")
        Dim rows As String()() = Ui.Run(Function() Ui.Forms.DialogDvRxList.DataGridViewDvRxList.Rows.Cast(Of DataGridViewRow).
                                                 Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray).ToArray)
        Assert.Single(rows)
        Assert.Equal({"CQCQCQ", "JA1ABC", "Hana", "JP1YIU A", "Good morning"}, rows(0).Take(5))
        Assert.True(IsDate(rows(0)(5)))

        ' Select copies the current row's caller into UR and the kept gateway call into R2, then
        ' hides the list; clearing afterwards empties it.
        Ui.Run(Sub() Ui.Forms.FormMain.ButtonRxList.PerformClick())
        Ui.WaitFor(Function() Ui.Forms.DialogDvRxList.Visible, "the RX list")
        Ui.Run(Sub()
                   Ui.Forms.DialogDvRxList.DataGridViewDvRxList.CurrentCell = Ui.Forms.DialogDvRxList.DataGridViewDvRxList(1, 0)
                   Ui.Forms.DialogDvRxList.Select_Button.PerformClick()
               End Sub)
        Assert.Equal({"JA1ABC", "JP1YIU G", "False"}, Ui.Run(Function() {Ui.Forms.FormMain.TextBoxDvUrCall.Text, Ui.Forms.FormMain.TextBoxDvGatewayR2.Text,
                                                                         CStr(Ui.Forms.DialogDvRxList.Visible)}))
        Ui.Run(Sub() Ui.Forms.FormMain.ButtonRxList.PerformClick())
        Ui.WaitFor(Function() Ui.Forms.DialogDvRxList.Visible, "the RX list")
        Ui.Run(Sub()
                   Ui.Forms.DialogDvRxList.ButtonClearList.PerformClick()
                   Ui.Forms.DialogDvRxList.Close_Button.PerformClick()
               End Sub)
        Assert.Equal({"0", "False"}, Ui.Run(Function() {CStr(Ui.Forms.DialogDvRxList.DataGridViewDvRxList.Rows.Count), CStr(Ui.Forms.DialogDvRxList.Visible)}))
    End Sub
End Class
