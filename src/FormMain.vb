Public Class FormMain
    ''' <summary>
    ''' What DialogDrSet does with the chosen repeater: 2 Yamakake CQ, 3 Area CQ, 4 access repeater.
    ''' </summary>
    Public IntSelectDrMode As Integer
    Public StrOptionDvRepeaterFilePath As String = ""
    Public StrOptionDvAccessCall As String = ""
    Public StrOptionDvGatewayCall As String = ""
    Public StrOptionDvRepeaterDup As String = ""
    Public StrDvGatewayRepeaterCall As String = ""
    ''' <summary>
    ''' CI-V frame ends: to the radio (86) from this controller (E0).
    ''' </summary>
    Public header() As Byte = New Byte() {&HFE, &HFE, &H86, &HE0}
    Public footer() As Byte = New Byte() {&HFD}
    ''' <summary>
    ''' Bytes read from the line whose footer has not arrived yet.
    ''' </summary>
    Private bufferSignalRx As New List(Of Byte)

    '-----------------------------------------------------------------------
    ''' <summary>
    ''' Sends the access repeater's duplex, then UR, R1 and R2 of this window, to the radio.
    ''' </summary>
    Public Sub SetDup()
        Dim newItems As New List(Of Byte)
        Dim bufferSetDup() As Byte = New Byte() {&HF, &H10}
        Dim bufferSetCall() As Byte = New Byte() {&H1F, &H1}

        If StrOptionDvRepeaterDup = "-" Then
            bufferSetDup(1) = &H11
        ElseIf StrOptionDvRepeaterDup = "+" Then
            bufferSetDup(1) = &H12
        End If
        Try
            newItems.AddRange(header)
            newItems.AddRange(bufferSetDup)
            newItems.AddRange(footer)
            SerialPort1.Write(newItems.ToArray, 0, newItems.Count)
            Delay(50)

            newItems.Clear()
            newItems.AddRange(header)
            newItems.AddRange(bufferSetCall)
            ' Each call is sent as 8 characters, padded with spaces.
            For Each StrCall As String In New String() {TextBoxDvUrCall.Text, TextBoxDvAccessR1.Text, TextBoxDvGatewayR2.Text}
                newItems.AddRange(System.Text.Encoding.ASCII.GetBytes(StrCall.PadRight(8).Substring(0, 8)))
            Next
            newItems.AddRange(footer)
            SerialPort1.Write(newItems.ToArray, 0, newItems.Count)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '-----------------------------------------------------------------------
    ''' <summary>
    ''' Hands one frame from the radio on: a call heard becomes a row of the RX list, a message fills
    ''' its caller's newest row and the chat log. Every other frame is ignored.
    ''' </summary>
    Private Sub PvSignalRx(ByVal signalRx() As Byte)
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim StrCaller, StrMsg As String

        ' FE FE E0 86 20 sub: to this controller, from the radio.
        If signalRx.Length < 7 OrElse signalRx(0) <> header(0) OrElse signalRx(1) <> header(1) _
        OrElse signalRx(2) <> header(3) OrElse signalRx(3) <> header(2) OrElse signalRx(4) <> &H20 Then
            Return
        End If

        If signalRx(5) = &H0 And signalRx.Length >= 46 Then
            ' 2 flag bytes, caller (8), caller's note (4), UR (8), R1 (8), R2 (8).
            DialogDvRxList.DataGridViewDvRxList.Rows.Add(sjis.GetString(signalRx, 21, 8).Trim(), _
                sjis.GetString(signalRx, 9, 8).Trim(), sjis.GetString(signalRx, 17, 4).Trim(), _
                sjis.GetString(signalRx, 29, 8).Trim(), "", CStr(Now))

        ElseIf signalRx(5) = &H1 And signalRx.Length >= 40 Then
            ' Message (20), caller (8), caller's note (4).
            StrMsg = sjis.GetString(signalRx, 7, 20).Trim()
            StrCaller = sjis.GetString(signalRx, 27, 8).Trim()
            For idxRow As Integer = DialogDvRxList.DataGridViewDvRxList.Rows.Count - 1 To 0 Step -1
                If DialogDvRxList.DataGridViewDvRxList(1, idxRow).Value = StrCaller Then
                    DialogDvRxList.DataGridViewDvRxList(4, idxRow).Value = StrMsg
                    Exit For
                End If
            Next
            If CheckBoxDvChatOnOff.Checked Then
                DialogDvChat.RichTextBoxReceiveChat.Text = StrCaller & "(" & Now & "):" + StrMsg + vbCrLf & DialogDvChat.RichTextBoxReceiveChat.Text
            End If
        End If
    End Sub

    Private Sub TimerGetSignal_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerGetSignal.Tick
        Dim idxFooter As Integer

        ' Mono raises no DataReceived, so what has arrived is read here; a frame cut between two
        ' reads waits in bufferSignalRx for the rest.
        Try
            If SerialPort1.BytesToRead = 0 Then Return
            Dim bufferRead(SerialPort1.BytesToRead - 1) As Byte
            bufferSignalRx.AddRange(bufferRead.Take(SerialPort1.Read(bufferRead, 0, bufferRead.Length)))
        Catch ex As Exception
            Return
        End Try

        idxFooter = bufferSignalRx.IndexOf(footer(0))
        Do While idxFooter >= 0
            PvSignalRx(bufferSignalRx.GetRange(0, idxFooter + 1).ToArray)
            bufferSignalRx.RemoveRange(0, idxFooter + 1)
            idxFooter = bufferSignalRx.IndexOf(footer(0))
        Loop
    End Sub

    Private Sub TimerBlink_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerBlink.Tick
        If DialogDvChat.ButtonMsgSend.ForeColor = Color.Red Then
            DialogDvChat.ButtonMsgSend.ForeColor = Color.Black
        Else
            DialogDvChat.ButtonMsgSend.ForeColor = Color.Red
        End If
    End Sub

    '-----------------------------------------------------------------------
    Private Sub ButtonOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        Try
            SerialPort1.PortName = TextBoxPortName.Text
            SerialPort1.Open()
            TimerGetSignal.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTo.Click
        DialogSelectDr.ShowDialog()
    End Sub

    Private Sub ButtonFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFrom.Click
        IntSelectDrMode = 4
        DialogDrSet.ShowDialog()
    End Sub

    Private Sub ButtonRxList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRxList.Click
        ' Modeless: its Close only hides it, so the rows stay for the next showing.
        DialogDvRxList.Show()
        DialogDvRxList.Activate()
    End Sub

    Private Sub CheckBoxDvChatOnOff_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxDvChatOnOff.CheckedChanged
        If CheckBoxDvChatOnOff.Checked Then
            DialogDvChat.Show()
        ElseIf DialogDvChat.Visible Then
            DialogDvChat.Close()
        End If
    End Sub
End Class
