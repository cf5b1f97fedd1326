''' <summary>
''' The main window's settings and what they send, driven through its buttons and the dialogs it opens.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Seventeen header columns, h0 to h16, so each list below begins with a row as wide as its
    ''' data rows; Row pads every data row to the same 17 fields.
    ''' </summary>
    Private Shared ReadOnly Header As String = String.Join(",", Enumerable.Range(0, 17).Select(Function(i) "h" & i))

    ''' <summary>
    ''' Fills the fields after those given with "x" up to 17. For example, the 8 fields of a
    ''' repeater row get 9 "x" appended. More than 17 fields would make Enumerable.Repeat throw on
    ''' its negative count.
    ''' </summary>
    Private Shared Function Row(ByVal ParamArray fields() As String) As String
        Return String.Join(",", fields.Concat(Enumerable.Repeat("x", 17 - fields.Length)))
    End Function

    ''' <summary>A repeater list: No, area, name, prefecture, call, gateway, frequency, duplex, ...</summary>
    Private Shared ReadOnly ListKanto As String = String.Join(vbCrLf, Header,
        Row("1", "関東", "Tokyo430", "Tokyo", "JP1YIU A", "JP1YIU G", "439.410000", "-"),
        Row("2", "関東", "Tokyo1200", "Tokyo", "JP1YIU B", "JP1YIU G", "1291.010000", "-"),
        Row("3", "関東", "Yokohama430", "Kanagawa", "JP1YCS A", "JP1YCS G", "434.230000", "+"),
        Row("4", "関西", "Osaka12", "Osaka", "ABCDE  G", "ABCDE  G", "1271.000000", ""))

    ''' <summary>A list so short that the tree's scans end by their bound: two rows in two areas.</summary>
    Private Shared ReadOnly ListKyushu As String = String.Join(vbCrLf, Header,
        Row("1", "九州", "Fukuoka430", "Fukuoka", "JP6YHM A", "JP6YHM G", "439.170000", "-"),
        Row("2", "沖縄", "Naha430", "Okinawa", "JR6YG A", "JR6YG G", "434.510000", "-"))

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from the emptied main window
    ''' and fresh list dialogs that Ui.Reset leaves.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
    End Sub

    ''' <summary>Writes a repeater list in Shift-JIS to a new file.</summary>
    Private Shared Function ListFile(ByVal content As String) As String
        ' GetTempFileName creates a unique empty file, which WriteAllText then overwrites; code
        ' page 932 stores the kanji area names as Shift-JIS bytes.
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, content, Text.Encoding.GetEncoding(932))
        Return path
    End Function

    ''' <summary>
    ''' The path is set on the UI thread beforehand, so tests that call this reach the repeater tree
    ''' without answering a file prompt. AreaCqAsksForTheListAndCallsTheRepeater instead starts from
    ''' the empty path Reset leaves.
    ''' </summary>
    Private Shared Sub UseList(ByVal content As String)
        Dim path As String = ListFile(content)
        Ui.Run(Sub() Ui.Forms.FormMain.StrOptionDvRepeaterFilePath = path)
    End Sub

    ''' <summary>
    ''' TO opens a modal dialog, so the click is posted: Invoke would not return until the dialog
    ''' closed. The choice and OK are posted too, since OK may open a further modal box. The radio
    ''' button is looked up inside the action, on the UI thread.
    ''' </summary>
    Private Shared Sub ChooseTo(ByVal radio As Func(Of RadioButton))
        Ui.Post(Sub() Ui.Forms.FormMain.ButtonTo.PerformClick())
        Ui.WaitFor(Function() Ui.Forms.DialogSelectDr.Visible, "TO")
        Ui.Post(Sub()
                    radio().Checked = True
                    Ui.Forms.DialogSelectDr.OK_Button.PerformClick()
                End Sub)
    End Sub

    ''' <summary>
    ''' Flattens the tree depth first, each node before its children, so root, area, prefecture and
    ''' repeater come out in that order; the rebuilt-tree test relies on it.
    ''' </summary>
    Private Shared Function Nodes(ByVal nodeList As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodeList.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(Nodes(n.Nodes)))
    End Function

    ''' <summary>Waits for the repeater tree, selects a name and presses OK.</summary>
    Private Shared Sub ChooseRepeater(ByVal name As String)
        ' The dialog can be visible before its tree has nodes, so both are awaited; First throws
        ' if no node carries the name.
        Ui.WaitFor(Function() Ui.Forms.DialogDrSet.Visible AndAlso Ui.Forms.DialogDrSet.TreeViewDrList.Nodes.Count > 0, "the repeater tree")
        Ui.Post(Sub()
                    Dim tree As TreeView = Ui.Forms.DialogDrSet.TreeViewDrList
                    tree.SelectedNode = Nodes(tree.Nodes).First(Function(n) n.Text = name)
                    Ui.Forms.DialogDrSet.OK_Button.PerformClick()
                End Sub)
    End Sub

    ''' <summary>
    ''' The four values the tests compare, in this order: UR call, UR name label, R1 and R2, read on
    ''' the UI thread.
    ''' </summary>
    Private Shared Function Main() As Object()
        Return Ui.Run(Function()
                          Dim f As FormMain = Ui.Forms.FormMain
                          Return New Object() {f.TextBoxDvUrCall.Text, f.LabelDvUrCallName.Text, f.TextBoxDvAccessR1.Text, f.TextBoxDvGatewayR2.Text}
                      End Function)
    End Function

    ''' <summary>
    ''' Closing the port and stopping the timer first means what is seen afterwards comes from the
    ''' clicks. The bad name makes Open throw, and ButtonOpen_Click shows a modal box, hence Post.
    ''' The timer stays off because it is enabled only after Open succeeds. Reopening ttyProgram
    ''' gives later tests their port back.
    ''' </summary>
    <Fact>
    Public Sub ConnectOpensTheTypedPortAndRefusesOneThatCannotBeOpened()
        Ui.Post(Sub()
                    Ui.Forms.FormMain.SerialPort1.Close()
                    Ui.Forms.FormMain.TimerGetSignal.Enabled = False
                    Ui.Forms.FormMain.TextBoxPortName.Text = Ui.Line & "/noSuchPort"
                    Ui.Forms.FormMain.ButtonOpen.PerformClick()
                End Sub)
        Ui.AnswerMessageBox()
        Assert.False(Ui.Run(Function() Ui.Forms.FormMain.SerialPort1.IsOpen OrElse Ui.Forms.FormMain.TimerGetSignal.Enabled))
        Ui.Run(Sub()
                   Ui.Forms.FormMain.TextBoxPortName.Text = Ui.Line & "/ttyProgram"
                   Ui.Forms.FormMain.ButtonOpen.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() Ui.Forms.FormMain.SerialPort1.IsOpen AndAlso Ui.Forms.FormMain.TimerGetSignal.Enabled))
    End Sub

    ''' <summary>
    ''' The name and R2 are filled first so that clearing them shows; R1 is still empty from Reset.
    ''' </summary>
    <Fact>
    Public Sub YamakakeCqSetsCqAndClearsNameAndGateway()
        Ui.Run(Sub()
                   Ui.Forms.FormMain.LabelDvUrCallName.Text = "Hanako"
                   Ui.Forms.FormMain.TextBoxDvGatewayR2.Text = "JP1YIU G"
               End Sub)
        ChooseTo(Function() Ui.Forms.DialogSelectDr.RadioButtonYamakakeCq)
        Ui.WaitFor(Function() Not Ui.Forms.DialogSelectDr.Visible, "TO to close")
        Assert.Equal(New Object() {"CQCQCQ", "", "", ""}, Main())
    End Sub

    ''' <summary>
    ''' With the path empty, the program asks for the list file and keeps the answer. Yokohama430's
    ''' call "JP1YCS A" becomes UR "/JP1YCSA". R2 becomes "JP1YIU G", the gateway of Tokyo430 named
    ''' in the label set here, not Yokohama's own "JP1YCS G".
    ''' </summary>
    <Fact>
    Public Sub AreaCqAsksForTheListAndCallsTheRepeater()
        Dim path As String = ListFile(ListKanto)
        Ui.Run(Sub() Ui.Forms.FormMain.LabelDvAccessRepeaterName.Text = "Tokyo430")
        ChooseTo(Function() Ui.Forms.DialogSelectDr.RadioButtonAreaCq)
        Ui.AnswerFilePrompt(path)
        Ui.WaitFor(Function() Ui.Forms.DialogDrSet.TreeViewDrList.Nodes.Count > 0, "the repeater tree")
        Assert.Equal(path, Ui.Run(Function() Ui.Forms.FormMain.StrOptionDvRepeaterFilePath))
        Assert.Equal({"関東", "Tokyo", "Tokyo430"}, Ui.Run(Function()
                                                               Dim area As TreeNode = Ui.Forms.DialogDrSet.TreeViewDrList.Nodes(0).Nodes(0)
                                                               Return {area.Text, area.Nodes(0).Text, area.Nodes(0).Nodes(0).Text}
                                                           End Function))
        ChooseRepeater("Yokohama430")
        Ui.WaitFor(Function() Not Ui.Forms.DialogDrSet.Visible, "Area CQ to close")
        Assert.Equal(New Object() {"/JP1YCSA", "Yokohama430", "", "JP1YIU G"}, Main())
    End Sub

    ''' <summary>
    ''' Osaka12's call "ABCDE  G" has two spaces and UR becomes "/ABCDE G". As with "/JP1YCSA", the
    ''' result is eight characters: the slash plus the call with one space taken out.
    ''' </summary>
    <Fact>
    Public Sub AreaCqKeepsOneOfTwoSpaces()
        UseList(ListKanto)
        ChooseTo(Function() Ui.Forms.DialogSelectDr.RadioButtonAreaCq)
        ChooseRepeater("Osaka12")
        Ui.WaitFor(Function() Not Ui.Forms.DialogDrSet.Visible, "Area CQ to close")
        Assert.Equal("/ABCDE G", Main()(0))
    End Sub

    ''' <summary>
    ''' Tokyo430 has duplex "-", so the first frame is 0F 11. The second carries "JA1ABC" padded to
    ''' 8, then R1 and R2 from the list. The frequency 439.410000 becomes 439.41 in the up-down and
    ''' "439.410" in the label.
    ''' </summary>
    <Fact>
    Public Sub FromSetsTheAccessRepeaterAndHandsItToTheRadio()
        UseList(ListKanto)
        Ui.Run(Sub() Ui.Forms.FormMain.TextBoxDvUrCall.Text = "JA1ABC")
        Ui.Post(Sub() Ui.Forms.FormMain.ButtonFrom.PerformClick())
        ChooseRepeater("Tokyo430")
        Assert.Equal(Ui.Frame(Ui.ToRadio, &HF, &H11).Concat(Ui.Frame(Ui.ToRadio, &H1F, &H1, "JA1ABC  JP1YIU AJP1YIU G")), Ui.ReadFrames(2))
        Assert.Equal(New Object() {"JA1ABC", "", "JP1YIU A", "JP1YIU G"}, Main())
        Assert.Equal(New Object() {4, 439.41D, "439.410", "Tokyo430", "JP1YIU A", "JP1YIU G", "-"},
                     Ui.Run(Function()
                                Dim f As FormMain = Ui.Forms.FormMain
                                Return New Object() {f.IntSelectDrMode, f.NumericUpDownFreq.Value, f.LabelDvRepeaterFreq.Text, f.LabelDvAccessRepeaterName.Text,
                                                     f.StrOptionDvAccessCall, f.StrOptionDvGatewayCall, f.StrOptionDvRepeaterDup}
                            End Function))
    End Sub

    ''' <summary>
    ''' With UR at CQCQCQ, the gateway "JR6YG G" is not put in R2. The frame's R2 is therefore eight
    ''' spaces, and the 7-character R1 gets one pad space.
    ''' </summary>
    <Fact>
    Public Sub FromLeavesR2EmptyWhileUrIsCq()
        UseList(ListKyushu)
        Ui.Run(Sub() Ui.Forms.FormMain.TextBoxDvUrCall.Text = "CQCQCQ")
        Ui.Post(Sub() Ui.Forms.FormMain.ButtonFrom.PerformClick())
        ChooseRepeater("Naha430")
        Assert.Equal(Ui.Frame(Ui.ToRadio, &HF, &H11).Concat(Ui.Frame(Ui.ToRadio, &H1F, &H1, "CQCQCQ  JR6YG A         ")), Ui.ReadFrames(2))
        Assert.Equal(New Object() {"CQCQCQ", "", "JR6YG A", ""}, Main())
    End Sub

    ''' <summary>
    ''' Tokyo1200 (1291.010000) and Osaka12 (1271.000000) are each refused with a box titled "Can't
    ''' select the Repeater...". The dialog closes each time, so FROM is clicked per name, and the
    ''' calls and access label stay empty.
    ''' </summary>
    <Fact>
    Public Sub FromRefusesA1200Or12Repeater()
        UseList(ListKanto)
        For Each name As String In {"Tokyo1200", "Osaka12"}
            Ui.Post(Sub() Ui.Forms.FormMain.ButtonFrom.PerformClick())
            ChooseRepeater(name)
            Assert.Equal("Can't select the Repeater...", Ui.AnswerMessageBox())
            Ui.WaitFor(Function() Not Ui.Forms.DialogDrSet.Visible, "FROM to close")
        Next
        Assert.Equal(New Object() {"", "", "", ""}, Main())
        Assert.Equal("", Ui.Run(Function() Ui.Forms.FormMain.LabelDvAccessRepeaterName.Text))
    End Sub

    ''' <summary>
    ''' The file button inside the open FROM dialog stores the new path and rebuilds the tree. Only
    ''' the two rows of the other list remain, under a root with empty text, and choosing one still
    ''' sets R1.
    ''' </summary>
    <Fact>
    Public Sub FileSetRebuildsTheTreeFromTheOtherList()
        UseList(ListKanto)
        Dim other As String = ListFile(ListKyushu)
        Ui.Post(Sub() Ui.Forms.FormMain.ButtonFrom.PerformClick())
        Ui.WaitFor(Function() Ui.Forms.DialogDrSet.Visible AndAlso Ui.Forms.DialogDrSet.TreeViewDrList.Nodes.Count > 0, "the repeater tree")
        Ui.Post(Sub() Ui.Forms.DialogDrSet.ButtonFilePathRepeaterListOpen.PerformClick())
        Ui.AnswerFilePrompt(other)
        Ui.WaitFor(Function() Nodes(Ui.Forms.DialogDrSet.TreeViewDrList.Nodes).Any(Function(n) n.Text = "Fukuoka430"), "the new tree")
        Assert.Equal({"", "九州", "Fukuoka", "Fukuoka430", "沖縄", "Okinawa", "Naha430"},
                     Ui.Run(Function() Nodes(Ui.Forms.DialogDrSet.TreeViewDrList.Nodes).Select(Function(n) n.Text).ToArray))
        Assert.Equal(other, Ui.Run(Function() Ui.Forms.FormMain.StrOptionDvRepeaterFilePath))
        ChooseRepeater("Fukuoka430")
        Ui.WaitFor(Function() Not Ui.Forms.DialogDrSet.Visible, "FROM to close")
        Assert.Equal("JP6YHM A", Main()(2))
    End Sub

    ''' <summary>
    ''' The stations list is a CSV of call and name. R1 gets a stale value and the kept access and
    ''' gateway calls are set. Choosing row 1 then takes UR and name from the row, and R1 and R2
    ''' from the kept calls, and sends 0F 11 plus the calls.
    ''' </summary>
    <Fact>
    Public Sub PersonalStationSetsTheStationAndTheKeptRepeaters()
        Ui.FileBesideProgram("StationsList.csv", "JA1ABC,Hanako" & vbCrLf & "JH1XYZ,Taro" & vbCrLf)
        Ui.Run(Sub()
                   Ui.Forms.FormMain.TextBoxDvAccessR1.Text = "OLD R1"
                   Ui.Forms.FormMain.StrOptionDvAccessCall = "JP1YIU A"
                   Ui.Forms.FormMain.StrOptionDvGatewayCall = "JP1YIU G"
                   Ui.Forms.FormMain.StrOptionDvRepeaterDup = "-"
               End Sub)
        ChooseTo(Function() Ui.Forms.DialogSelectDr.RadioButtonPersonalStation)
        Ui.WaitFor(Function() Ui.Forms.DialogStationsList.Visible, "the stations list")
        Ui.Run(Sub()
                   Dim grid As DataGridView = Ui.Forms.DialogStationsList.DataGridViewStationsList
                   grid.CurrentCell = grid(0, 1)
                   Ui.Forms.DialogStationsList.OK_Button.PerformClick()
               End Sub)
        Assert.Equal(New Object() {"JH1XYZ", "Taro", "JP1YIU A", "JP1YIU G"}, Main())
        Assert.Equal(Ui.Frame(Ui.ToRadio, &HF, &H11).Concat(Ui.Frame(Ui.ToRadio, &H1F, &H1, "JH1XYZ  JP1YIU AJP1YIU G")), Ui.ReadFrames(2))
    End Sub

    ''' <summary>
    ''' A name with a comma, a row with no call and the deleted first row are written back although
    ''' the dialog is left by Cancel. The comma field is quoted, the missing call is an empty field,
    ''' and reopening reads the quoted field whole.
    ''' </summary>
    <Fact>
    Public Sub EditedStationsAreWrittenBackOnClose()
        Dim path As String = Ui.FileBesideProgram("StationsList.csv", "JA1ABC,Hanako" & vbCrLf & "JH1XYZ,Taro" & vbCrLf)
        ChooseTo(Function() Ui.Forms.DialogSelectDr.RadioButtonPersonalStation)
        Ui.WaitFor(Function() Ui.Forms.DialogStationsList.Visible, "the stations list")
        Ui.Run(Sub()
                   Dim grid As DataGridView = Ui.Forms.DialogStationsList.DataGridViewStationsList
                   grid.Rows.Add("JE1QRP", "小林, Yokohama")
                   grid.Rows.Add(Nothing, "memo only")
                   grid.Rows(0).Selected = True
                   Ui.Forms.DialogStationsList.ToolStripMenuItemDelete.PerformClick()
                   Ui.Forms.DialogStationsList.Cancel_Button.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not Ui.Forms.DialogStationsList.Visible, "the stations list to close")
        Assert.Equal({"JH1XYZ,Taro", "JE1QRP,""小林, Yokohama""", ",memo only"}, IO.File.ReadAllLines(path, Text.Encoding.GetEncoding(932)))
        ChooseTo(Function() Ui.Forms.DialogSelectDr.RadioButtonPersonalStation)
        Ui.WaitFor(Function() Ui.Forms.DialogStationsList.Visible, "the stations list again")
        Assert.Equal({"JH1XYZ|Taro", "JE1QRP|小林, Yokohama", "|memo only"},
                     Ui.Run(Function() Ui.Forms.DialogStationsList.DataGridViewStationsList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
                                           Select(Function(r) CStr(r.Cells(0).Value) & "|" & CStr(r.Cells(1).Value)).ToArray))
        Ui.Run(Sub() Ui.Forms.DialogStationsList.Cancel_Button.PerformClick())
    End Sub

    ''' <summary>
    ''' After Reset the duplex string is empty, which sends simplex 0F 10, and the empty R2 goes out
    ''' as eight spaces. Writing to the closed port throws inside SetDup's Try and shows a box, so
    ''' that call is posted. The port is reopened because all tests share it.
    ''' </summary>
    <Fact>
    Public Sub SetDupSendsSimplexAndPaddedCallsAndReportsAFailedWrite()
        Ui.Run(Sub()
                   Ui.Forms.FormMain.TextBoxDvUrCall.Text = "/JP1YCSA"
                   Ui.Forms.FormMain.TextBoxDvAccessR1.Text = "JP1YCS B"
                   Ui.Forms.FormMain.SetDup()
               End Sub)
        Assert.Equal(Ui.Frame(Ui.ToRadio, &HF, &H10).Concat(Ui.Frame(Ui.ToRadio, &H1F, &H1, "/JP1YCSAJP1YCS B        ")), Ui.ReadFrames(2))
        Ui.Post(Sub()
                    Ui.Forms.FormMain.SerialPort1.Close()
                    Ui.Forms.FormMain.SetDup()
                End Sub)
        Ui.AnswerMessageBox()
        Ui.Run(Sub() Ui.Forms.FormMain.SerialPort1.Open())
    End Sub
End Class
