Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as its user and the board would: the main window as the start creates it,
''' events raised on the pages' own controls, the commands the link queued and the board's answers.
''' </summary>
Module Board

    Function MainWindow() As frmJALNODEXMain
        Dim main As frmJALNODEXMain = ALLETO.My.MyProject.Forms.frmJALNODEXMain
        If Not main.Visible Then main.Show()
        Return main
    End Function

    ''' <summary>
    ''' Opens a page from the main window's menu item, as its user would.
    ''' </summary>
    Function Open(Of T As Form)(item As ToolStripMenuItem) As T
        item.PerformClick()
        Return MainWindow().MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Opens the Configuration Page from the menu and answers its read with the given parameters.
    ''' </summary>
    Function ConfigurationPage(ParamArray pairs() As Integer) As frmConfiguration
        Dim page As frmConfiguration = Open(Of frmConfiguration)(MainWindow().ConfigurationToolStripMenuItem)
        Answer(pairs)
        Sent()
        Return page
    End Function

    ''' <summary>
    ''' The board's RP answer, then a tick of the link timer that shows it on the open pages.
    ''' </summary>
    Sub Answer(ParamArray pairs() As Integer)
        AnswerRP(pairs)
        Raise(MainWindow().LinkTimer, "Tick")
    End Sub

    ''' <summary>
    ''' The value of the last write of a parameter among the lines sent.
    ''' </summary>
    Function LastWrite(lines() As String, index As Integer) As Integer
        Return lines.Last(Function(line) line.StartsWith("WP " & index & " ")).Split(" "c)(2)
    End Function

    ReadOnly StandIn As New List(Of Process)

    ''' <summary>
    ''' Starts the stand-in board with the given arguments on one end of a pty pair and connects the
    ''' main window to the other end, as its user would. The link timer is left to the test.
    ''' </summary>
    Sub ConnectToStandIn(ParamArray settings() As String)
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        StandIn.Add(Process.Start("socat", "pty,raw,echo=0,link=" & folder & "/board pty,raw,echo=0,link=" & folder & "/pc"))
        Do Until IO.File.Exists(folder & "/pc")
            Threading.Thread.Sleep(20)
        Loop
        StandIn.Add(Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "../../../../../stubs/board/bin/Debug/net48/Board.exe ") & folder & "/board " & String.Join(" ", settings)) With {.UseShellExecute = False, .RedirectStandardOutput = True}))
        Do Until StandIn.Last().StandardOutput.ReadLine().StartsWith("board on")
        Loop
        MainWindow().PortBox.Text = folder & "/pc"
        MainWindow().ConnectButton.PerformClick()
        MainWindow().LinkTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs the link as its timer would until the board's answer to what is queued has come in.
    ''' </summary>
    Sub RunLink()
        Dim quiet As Integer = 0
        Do While quiet < 25
            SerialService()
            Threading.Thread.Sleep(20)
            quiet = If(CommandQueue.Count = 0, quiet + 1, 0)
        Loop
    End Sub

    ' The captions of the message boxes answered.
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Answers the coming message boxes, in order, with the buttons named, as their reader would.
    ''' </summary>
    Sub AnswerMessages(ParamArray buttons() As String)
        AnswerMessages(Nothing, buttons)
    End Sub

    ''' <summary>
    ''' As AnswerMessages, doing first what the user does while the last box is open.
    ''' </summary>
    Sub AnswerMessages(whileLastOpen As Action, ParamArray buttons() As String)
        Dim reader As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler reader.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If box Is Nothing Then Exit Sub
                ' Under Mono a timer ticks in one modal loop only: the next answer gets a timer of its own.
                reader.Dispose()
                Messages.Add(box.Text)
                If buttons.Length = 1 And whileLastOpen IsNot Nothing Then whileLastOpen()
                box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = buttons(0)).PerformClick()
                If buttons.Length > 1 Then AnswerMessages(whileLastOpen, buttons.Skip(1).ToArray())
            End Sub
    End Sub

    ''' <summary>
    ''' Closes every page, then starts again with nothing queued and no parameters held.
    ''' </summary>
    Sub Restart()
        If SerialPort1.IsOpen Then MainWindow().ConnectButton.PerformClick()
        For Each running As Process In StandIn
            If Not running.HasExited Then running.Kill()
        Next
        StandIn.Clear()
        Messages.Clear()
        For Each page As Form In MainWindow().MdiChildren
            ' A closed Configuration Page's timers tick on: none that a test started may reach the next test.
            page.GetType().GetField("components", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page).Dispose()
            page.Close()
        Next
        CommandQueue.Clear()
        Array.Clear(eepromparameters, 0, eepromparameters.Length)
        sizeofparameters = 0
        ParameterChanged = 0
        GetType(frmJALNODEXMain).GetField("PollCount", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(MainWindow(), 0)
        SkipSave = False
        DebugManualTemps = False
        ModbusRegistersReady = False
    End Sub

    ''' <summary>
    ''' Raises a control's event through its own On method, as a user's action would.
    ''' </summary>
    Sub Raise(control As Object, eventName As String, Optional args As EventArgs = Nothing)
        If args Is Nothing Then args = EventArgs.Empty
        control.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    ''' <summary>
    ''' Takes what the link queued, oldest first.
    ''' </summary>
    Function Sent() As String()
        Dim lines() As String = CommandQueue.ToArray()
        CommandQueue.Clear()
        Return lines
    End Function

    ''' <summary>
    ''' The board's RP answer with the given index, value pairs and every other parameter 0.
    ''' </summary>
    Sub AnswerRP(ParamArray pairs() As Integer)
        Dim p(255) As Integer
        For i As Integer = 0 To pairs.Length - 1 Step 2
            p(pairs(i)) = pairs(i + 1)
        Next
        ParseLine("RP 256 " & String.Join(" ", p))
    End Sub

End Module
