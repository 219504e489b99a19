' One short test a job, each driving the real Form1 through its menus and buttons.
' The tests own the registry key Software\Evtanex.com\SSM: they write the people they need and
' remove the key afterwards.
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Form1 reaches this same key through the OpenNETCF.Win32.Registry class, which hands on to
    ''' Microsoft.Win32.Registry.CurrentUser and trims backslashes, so values written here are the
    ''' people the form lists.
    ''' </summary>
    Const PeopleKey As String = "Software\Evtanex.com\SSM"
    ' Assertiveness 2 and responsiveness 2: the marker at 168,72.
    Shared ReadOnly Anna As String = New String("4"c, 14) & New String("2"c, 8) & New String("4"c, 10) & New String("2"c, 10)
    ' Assertiveness -4 and responsiveness -2: the marker at 24,168.
    Shared ReadOnly Bela As String = New String("1"c, 14) & New String("5"c, 8) & New String("2"c, 10) & New String("4"c, 10)

    ''' <summary>
    ''' Form is set only by Start, so Dispose must allow for a test that never created a form, such
    ''' as ExitClosesTheProgram.
    ''' </summary>
    Private Form As Form1

    ''' <summary>
    ''' xUnit builds a new instance for each test, so clearing the key here gives every test an
    ''' empty people list unless it saves its own.
    ''' </summary>
    Public Sub New()
        SavePeople()
    End Sub

    ''' <summary>
    ''' Clearing again after the form is disposed keeps people written by one test, or by the form,
    ''' from reaching the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        SavePeople()
    End Sub

    ' Leaves exactly these people (name, answers, name, answers, ...) in the registry.
    Private Shared Sub SavePeople(ByVal ParamArray People As String())
        ' Passing False means a key that is already missing is not an error, and with no people
        ' the key stays absent.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(PeopleKey, False)
        If People.Length = 0 Then Return
        Dim Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(PeopleKey)
        ' People must come in name and answers pairs; an odd count fails on People(Person + 1).
        ' Each name becomes a value name holding the answer string.
        For Person = 0 To People.Length - 1 Step 2
            Key.SetValue(People(Person), People(Person + 1))
        Next
    End Sub

    ''' <summary>
    ''' A missing key reads as no names, which matches SavePeople with no arguments.
    ''' </summary>
    Private Shared Function SavedNames() As String()
        Dim Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(PeopleKey)
        If Key Is Nothing Then Return New String() {}
        Return Key.GetValueNames()
    End Function

    Private Sub Start()
        Form = New Form1()
        Form.Show()
        ' DoEvents lets the shown form handle its pending layout and paint messages before the
        ' test clicks anything.
        Application.DoEvents()
    End Sub

    Private Function Rate(ByVal Rating As Integer) As RadioButton
        ' Rating 1 picks Rate1 at index 0 and rating 5 picks Rate5 at index 4; any other rating
        ' throws.
        Return {Form.Rate1, Form.Rate2, Form.Rate3, Form.Rate4, Form.Rate5}(Rating - 1)
    End Function

    ' Map > New, the name, then each answer followed by Next; on the last statement Previous
    ' stores the answer.
    Private Sub TakeTest(ByVal Name As String, ByVal Answers As String)
        Form.NewMenu.PerformClick()
        Form.PersonName.Text = Name
        For Statement = 1 To 42
            ' The answer string must hold 42 digits from 1 to 5. For example, Anna's 15th
            ' character is "2", so statement 15 checks Rate2.
            Rate(Val(Answers(Statement - 1))).Checked = True
            If Statement < 42 Then Form.NextQuestion.PerformClick()
        Next
        Form.PreviousQuestion.PerformClick()
    End Sub

    Private Function DrawMap() As Bitmap
        Dim Map As New Bitmap(Form.MapGraphic.Width, Form.MapGraphic.Height)
        ' DrawToBitmap renders the map control at its own size, so bitmap coordinates match the
        ' marker positions used by AssertMarker.
        Form.MapGraphic.DrawToBitmap(Map, New Rectangle(Point.Empty, Map.Size))
        Return Map
    End Function

    ' The marker's cross reaches two pixels from its centre in the pen's colour, and the name is
    ' drawn in black beside it.
    Private Shared Sub AssertMarker(ByVal Map As Bitmap, ByVal X As Integer, ByVal Y As Integer)
        For Each Tip In {New Point(X - 2, Y), New Point(X + 2, Y), New Point(X, Y - 2), New Point(X, Y + 2)}
            Assert.Equal(Color.BlueViolet.ToArgb(), Map.GetPixel(Tip.X, Tip.Y).ToArgb())
        Next
        Dim Dark = 0
        ' The search window reaches 50 pixels left and right and 20 up and down, clamped to the
        ' bitmap. For the marker at 24,168, X runs from 0 to 74.
        For NameX = Math.Max(X - 50, 0) To Math.Min(X + 50, Map.Width - 1)
            For NameY = Math.Max(Y - 20, 0) To Math.Min(Y + 20, Map.Height - 1)
                If Map.GetPixel(NameX, NameY).GetBrightness() < 0.2 Then Dark += 1
            Next
        Next
        ' More than 20 pixels darker than brightness 0.2 count as text; the crossing itself is
        ' BlueViolet and is expected to fall below that count.
        Assert.True(Dark > 20, "no name beside the marker at " & X & "," & Y)
    End Sub

    Private Shared Function Items(ByVal List As ListView) As String()
        Return List.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text).ToArray()
    End Function

    Private Function ItemNamed(ByVal Name As String) As ListViewItem
        ' Single throws when no item or more than one item carries the name, so a duplicate person
        ' fails the test.
        Return Form.ChoosePersons.Items.Cast(Of ListViewItem)().Single(Function(Item) Item.Text = Name)
    End Function

    ''' <summary>
    ''' These libc calls work on file descriptors and are needed to point standard output,
    ''' descriptor 1, somewhere else.
    ''' </summary>
    Declare Function dup Lib "libc" (ByVal Fd As Integer) As Integer
    Declare Function dup2 Lib "libc" (ByVal Fd As Integer, ByVal NewFd As Integer) As Integer

    ' What the help viewer started by Click writes to standard output, within ten seconds.
    Private Shared Function ViewerOutput(ByVal Click As Action) As String
        Dim Capture = IO.Path.GetTempFileName()
        Dim Expected = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SSM.htm"))
        Using Output As New IO.FileStream(Capture, IO.FileMode.Open)
            Dim Saved = dup(1)
            dup2(Output.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                Click()
            Finally
                ' The test process's own standard output comes back even when Click throws.
                dup2(Saved, 1)
            End Try
        End Using
        Dim Waited = Stopwatch.StartNew()
        ' The viewer runs on its own and may still be writing, so the file is polled every 100 ms
        ' until it holds all of SSM.htm or ten seconds pass.
        While Not IO.File.ReadAllText(Capture).Contains(Expected) And Waited.Elapsed.TotalSeconds < 10
            Threading.Thread.Sleep(100)
        End While
        ViewerOutput = IO.File.ReadAllText(Capture)
        IO.File.Delete(Capture)
    End Function

    <Fact>
    Public Sub StartOpensOnTheWelcomePictureWithItsMenus()
        Start()
        Assert.Equal("Social Style Matrix", Form.Text)
        Assert.True(Form.Welcome.Visible)
        Assert.False(Form.PersonName.Visible)
        Assert.Equal({"Map", "Help", "Exit"}, Form.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(Item) Item.Text).ToArray())
    End Sub

    <Fact>
    Public Sub TakeTestKeepsEachAnswerAndShowsEvaluateOnceAllAreAnswered()
        Start()
        Form.NewMenu.PerformClick()
        Assert.True(Form.PersonName.Visible)
        Assert.Equal("Express convictions publicly", Form.Question.Text)
        Assert.False(Form.PreviousQuestion.Visible)
        Form.Rate5.Checked = True
        Form.NextQuestion.PerformClick()
        Assert.Equal("Try to convince others", Form.Question.Text)
        Assert.False(Form.Rate5.Checked)
        Form.Rate1.Checked = True
        Form.PreviousQuestion.PerformClick()
        Assert.True(Form.Rate5.Checked)
        Form.NextQuestion.PerformClick()
        Assert.True(Form.Rate1.Checked)
        ' Statements 2 to 41 are answered with 3; Evaluate must stay hidden while any statement is
        ' unanswered.
        For Statement = 2 To 41
            Form.Rate3.Checked = True
            Form.NextQuestion.PerformClick()
            Assert.False(Form.Evaluate.Visible)
        Next
        Assert.Equal("Very punctual", Form.Question.Text)
        ' Statement 42 is the last one, so there is no Next button; only Previous can store its
        ' answer.
        Assert.False(Form.NextQuestion.Visible)
        Form.PreviousQuestion.PerformClick()
        ' Leaving statement 42 unanswered and stepping back is not enough to show Evaluate.
        Assert.False(Form.Evaluate.Visible)
        Form.NextQuestion.PerformClick()
        Form.Rate3.Checked = True
        Form.PreviousQuestion.PerformClick()
        Assert.True(Form.Evaluate.Visible)
    End Sub

    <Fact>
    Public Sub EvaluateShowsThePersonOnTheMapAndAnUnregisteredCopySavesNothing()
        Start()
        TakeTest("Anna", Anna)
        Form.Evaluate.PerformClick()
        Assert.True(Form.MapGraphic.Visible)
        Assert.True(Form.ExplainButton.Visible)
        AssertMarker(DrawMap(), 168, 72)
        ' Without registration the evaluation is shown but not written, so the key created empty
        ' by the constructor stays absent.
        Assert.False(Form.Registered())
        Assert.Empty(SavedNames())
        ' The next test starts with no answers.
        Form.NewMenu.PerformClick()
        Assert.False(Form.Rate4.Checked)
        Form.NextQuestion.PerformClick()
        Assert.False(Form.Evaluate.Visible)
    End Sub

    <Fact>
    Public Sub ExplainOpensTheHelpFileInTheViewer()
        Start()
        TakeTest("Anna", Anna)
        Form.Evaluate.PerformClick()
        Assert.Contains("<title>SSM - Social Style Matrix</title>", ViewerOutput(AddressOf Form.ExplainButton.PerformClick))
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFileInTheViewer()
        Start()
        Assert.Contains("<title>SSM - Social Style Matrix</title>", ViewerOutput(AddressOf Form.HelpMenu.PerformClick))
    End Sub

    <Fact>
    Public Sub ViewDrawsEveryCheckedPerson()
        SavePeople("Anna", Anna, "Bela", Bela)
        Start()
        Form.ViewMenu.PerformClick()
        Assert.True(Form.ChoosePersons.Visible)
        Assert.False(Form.Welcome.Visible)
        Assert.True(Form.ChoosePersons.CheckBoxes)
        ' The names are sorted first so the order in which the registry returns value names does
        ' not matter.
        Assert.Equal({"Anna", "Bela"}, Items(Form.ChoosePersons).OrderBy(Function(Name) Name))
        ItemNamed("Anna").Checked = True
        ItemNamed("Bela").Checked = True
        Form.ShowMap.PerformClick()
        Assert.True(Form.MapGraphic.Visible)
        Dim Map = DrawMap()
        AssertMarker(Map, 168, 72)
        AssertMarker(Map, 24, 168)
    End Sub

    <Fact>
    Public Sub ViewWithNobodySavedShowsOneDisabledRow()
        Start()
        Form.ViewMenu.PerformClick()
        Assert.Equal({"No person evaluated yet!"}, Items(Form.ChoosePersons))
        Assert.False(Form.ChoosePersons.Enabled)
        Assert.False(Form.ShowMap.Enabled)
        Assert.False(Form.DeleteButton.Enabled)
    End Sub

    <Fact>
    Public Sub EditLoadsTheClickedPersonIntoTheTest()
        SavePeople("Anna", Anna, "Bela", Bela)
        Start()
        Form.EditMenu.PerformClick()
        Assert.True(Form.Label8.Visible)
        Assert.False(Form.ChoosePersons.CheckBoxes)
        ' One click on a person: the list selects the item and activates it.
        ItemNamed("Bela").Selected = True
        ' OnItemActivate is protected, so reflection raises ItemActivate the way a click would.
        ' The item is selected first so the handler finds Bela.
        GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form.ChoosePersons, {EventArgs.Empty})
        Assert.True(Form.Question.Visible)
        Assert.Equal("Bela", Form.PersonName.Text)
        ' Bela's first 14 answers are 1, so the loaded first statement checks Rate1.
        Assert.True(Form.Rate1.Checked)
        Form.NextQuestion.PerformClick()
        Assert.True(Form.Evaluate.Visible)
        Form.Evaluate.PerformClick()
        AssertMarker(DrawMap(), 24, 168)
    End Sub

    <Fact>
    Public Sub DeleteRemovesOnlyTheCheckedPeople()
        SavePeople("Anna", Anna, "Bela", Bela)
        Start()
        Form.DeleteMenu.PerformClick()
        Assert.True(Form.DeleteButton.Visible)
        ItemNamed("Bela").Checked = True
        Form.DeleteButton.PerformClick()
        Assert.Equal({"Anna"}, SavedNames())
        Assert.True(Form.Welcome.Visible)
        Assert.False(Form.ChoosePersons.Visible)
    End Sub

    <Fact>
    Public Sub RegisterShowsTheDeviceIdAndRefusesAWrongCode()
        Start()
        Form.RegisterMenu.PerformClick()
        Assert.True(Form.RegCode.Visible)
        Assert.NotEqual("", Form.PPCID.Text)
        Assert.Equal(OpenNETCF.Win32.Core.GetDeviceID(), Form.PPCID.Text)
        Form.RegCode.Text = "WRONG"
        Form.RegisterButton.PerformClick()
        ' A refused code stays in the box and the box stays editable, so the user can correct it.
        Assert.Equal("WRONG", Form.RegCode.Text)
        Assert.False(Form.RegCode.ReadOnly)
        Assert.False(Form.Registered())
    End Sub

    <Fact>
    Public Sub AboutShowsLogoAndLabelsAndOkReturnsToWelcome()
        Start()
        Form.AboutMenu.PerformClick()
        Assert.True(Form.AboutLogo.Visible)
        Assert.NotNull(Form.AboutLogo.Image)
        Assert.True(Form.Label1.Visible)
        Assert.True(Form.Label5.Visible)
        Assert.False(Form.Welcome.Visible)
        Form.AboutOK.PerformClick()
        Assert.True(Form.Welcome.Visible)
        Assert.False(Form.AboutLogo.Visible)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        ' Main runs the program's own message loop, so it gets a thread of its own and the test
        ' waits up to ten seconds for its form to appear.
        Dim Program As New Threading.Thread(AddressOf Form1.Main)
        Program.Start()
        Dim Waited = Stopwatch.StartNew()
        While Not Application.OpenForms.OfType(Of Form1)().Any(Function(Opened) Opened.Visible) And Waited.Elapsed.TotalSeconds < 10
            Threading.Thread.Sleep(100)
        End While
        Dim Running = Application.OpenForms.OfType(Of Form1)().Single()
        ' The form belongs to the program thread, so Invoke runs the Exit click on that thread.
        Running.Invoke(New Action(AddressOf Running.ExitMenu.PerformClick))
        ' Join returns False if Main is still running after ten seconds, which fails the test.
        Assert.True(Program.Join(10000))
        Assert.True(Running.IsDisposed)
    End Sub
End Class
