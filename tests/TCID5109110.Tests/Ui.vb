<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: runs the program's main window on one UI thread, as its start does, with
''' SerialPort1 opened on the serial line stand-in through the Open button, and plays the radio's end
''' of the line. The dialogs are the main window's default instances of that thread.
''' </summary>
Public Class Ui
    Public Shared ReadOnly Line As String = Environment.GetEnvironmentVariable("TCID_LINE")
    Private Shared main As FormMain
    Private Shared radioEnd As New IO.Ports.SerialPort(Line & "/ttyRadio")

    ''' <summary>Starts the UI thread and opens the port, on the first call.</summary>
    Private Shared Sub Start()
        If main IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(Sub()
                                       main = Forms.FormMain
                                       AddHandler main.Shown, Sub() ready.Set()
                                       Application.Run(main)
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        radioEnd.ReadTimeout = 200
        radioEnd.Open()
        Run(Sub()
                main.TextBoxPortName.Text = Line & "/ttyProgram"
                main.ButtonOpen.PerformClick()
            End Sub)
    End Sub

    ''' <summary>The default instances of the UI thread; use them inside Run.</summary>
    Friend Shared ReadOnly Property Forms As TCID51_09110.My.MyProject.MyForms
        Get
            Return TCID51_09110.My.MyProject.Forms
        End Get
    End Property

    Public Shared Function Run(Of T)(ByVal f As Func(Of T)) As T
        Return CType(main.Invoke(f), T)
    End Function

    Public Shared Sub Run(ByVal a As Action)
        main.Invoke(a)
    End Sub

    ''' <summary>Starts an action that opens a modal box, without waiting for it.</summary>
    Public Shared Sub Post(ByVal a As Action)
        main.BeginInvoke(a)
    End Sub

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal what As String = "the program")
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until Run(condition)
            If Now > deadline Then Throw New TimeoutException("waited in vain for " & what)
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>A form on screen of the given type name, or Nothing.</summary>
    Private Shared Function OpenForm(ByVal typeName As String) As Form
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.GetType().Name = typeName AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>Waits for a message box, presses its OK as a user does and gives its title.</summary>
    Public Shared Function AnswerMessageBox() As String
        WaitFor(Function() OpenForm("MessageBoxForm") IsNot Nothing, "a message box")
        Return Run(Function()
                       Dim box As Form = OpenForm("MessageBoxForm")
                       box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                       Return box.Text
                   End Function)
    End Function

    ''' <summary>Waits for the file prompt, types the file name into it and presses Open.</summary>
    Public Shared Sub AnswerFilePrompt(ByVal path As String)
        WaitFor(Function() OpenForm("DialogForm") IsNot Nothing, "the file prompt")
        Run(Sub()
                Dim prompt As Form = OpenForm("DialogForm")
                prompt.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                prompt.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
            End Sub)
    End Sub

    ''' <summary>Empties the main window and drops the dialogs that keep a list, and what the line holds.</summary>
    Public Shared Sub Reset()
        Start()
        Run(Sub()
                For Each box As TextBox In New TextBox() {main.TextBoxDvMyCall, main.TextBoxDvUrCall, main.TextBoxDvAccessR1, main.TextBoxDvGatewayR2}
                    box.Text = ""
                Next
                main.LabelDvUrCallName.Text = ""
                main.LabelDvAccessRepeaterName.Text = ""
                main.StrOptionDvRepeaterFilePath = ""
                main.StrOptionDvAccessCall = ""
                main.StrOptionDvGatewayCall = ""
                main.StrOptionDvRepeaterDup = ""
                Forms.DialogDrSet = Nothing
                Forms.DialogStationsList = Nothing
            End Sub)
        Thread.Sleep(300)
        radioEnd.DiscardInBuffer()
    End Sub

    ''' <summary>A CI-V frame: parts are bytes, byte arrays or ASCII text, between the two ends.</summary>
    Public Shared Function Frame(ByVal head() As Byte, ByVal ParamArray parts() As Object) As Byte()
        Dim bytes As New List(Of Byte)(head)
        For Each part As Object In parts
            If TypeOf part Is String Then
                bytes.AddRange(Text.Encoding.ASCII.GetBytes(CStr(part)))
            ElseIf TypeOf part Is Byte() Then
                bytes.AddRange(CType(part, Byte()))
            Else
                bytes.Add(CByte(part))
            End If
        Next
        bytes.Add(&HFD)
        Return bytes.ToArray
    End Function

    Public Shared ReadOnly ToRadio() As Byte = {&HFE, &HFE, &H86, &HE0}
    Public Shared ReadOnly FromRadio() As Byte = {&HFE, &HFE, &HE0, &H86}

    ''' <summary>Reads at the radio's end until the given number of frames has come, or 5 seconds.</summary>
    Public Shared Function ReadFrames(ByVal count As Integer) As Byte()
        Dim bytes As New List(Of Byte)
        Dim deadline As Date = Now.AddSeconds(5)
        Do While bytes.Where(Function(b) b = &HFD).Count() < count AndAlso Now < deadline
            Try
                bytes.Add(CByte(radioEnd.ReadByte()))
            Catch ex As TimeoutException
            End Try
        Loop
        Return bytes.ToArray
    End Function

    Public Shared Sub WriteAtRadio(ByVal bytes() As Byte)
        radioEnd.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>Writes a text file beside the program, where it reads and writes its own.</summary>
    Public Shared Function FileBesideProgram(ByVal name As String, ByVal content As String) As String
        Dim path As String = IO.Path.Combine(Run(Function() Application.StartupPath), name)
        IO.File.WriteAllText(path, content, Text.Encoding.GetEncoding(932))
        Return path
    End Function
End Class
