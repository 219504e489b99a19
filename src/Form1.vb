Imports System.Drawing
Imports System.Drawing.SolidBrush
Imports OpenNETCF.Win32


Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This holds one stored 42-character answer string while it is split back into Answares.
    ''' </summary>
    Dim OnePersonInRegistry As String    'Ideiglenes változó az egyszemélyes kiértékelés céljából.
    Dim kod As String

    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Deklarálunk egy 42 elemű stringeket tartalmazó tömböt a kérdéseknek,
    'ilyen értelemben a tömb kérdéseknek fogunk hívni.
    Dim Questions As Array = Array.CreateInstance(GetType(String), 43)

    'Deklarálunk egy 42 elemű számokat tartalmazó tömböt a válaszoknak,
    'ezt ezentúl Válaszoknak hívjuk.
    Dim Answares As Array = Array.CreateInstance(GetType(Integer), 43)

    ''' <summary>
    ''' This array is replaced wholesale by PopulatePersonsListView, so its initial size of 20 does
    ''' not limit how many people can be listed.
    ''' </summary>
    Dim AllPersons As Array = Array.CreateInstance(GetType(String), 20)


    'Deklarálunk egy i változót, amely számlálóként fog szolgálni a tömbök indexének.
    Dim i As Integer

    'Deklarálunk egy j változót, amely számlálóként fog szolgálni a Válaszok tömb indexének.
    Dim j As Integer


    'Deklarálunk egy Sum integer változót, amely összegként fog szolgálni az assertiveness illetve responziveness számításakor.
    Dim Sum As Integer

    'Deklarálunk egy X és Y integer változót, amely a vonal végpontjait fogják jelengetni.
    Dim X As Integer
    Dim Y As Integer

    'Deklarálunk egy eredetikar integer változót, amelybe az eredeti ASCII kódot mentjük el.
    Dim eredetikar As Integer

    'Deklarálunk egy AssertiveAvg, UnassertiveAvg, HiResAvg és LoResAvg float típusú változót, ami az Assertive, Unassertive, HiRes és LoRes kérdésekre adható válaszok átlagát fogja tárolni.
    Dim AssertiveAvg As Single
    Dim UnassertiveAvg As Single
    Dim HiResAvg As Single
    Dim LoResAvg As Single

    'Deklarálunk egy Assertiveness és Responsiveness float típusú változót, amelyben az aszertiviás illetve a responzív érték fog tárolodni.
    Dim Assertiveness As Single
    Dim Responsiveness As Single

    'Deklarálunk egy pen-t és ecsetet, illetve font-ot.
    'Ezeket fogjuk használni a térkép megrajzolásakor és a nevek kiírásakor.
    Dim myPen As New System.Drawing.Pen(System.Drawing.Color.BlueViolet)
    Dim myFont As New System.Drawing.Font(FontFamily.GenericSerif, 10, FontStyle.Bold)
    Dim MyBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)

    'Deklarálunk egy Mentés változót, amely a Registry-ben illetve változóésneveiben fogja tárolni az adatokat.
    Dim Mentes As OpenNETCF.Win32.Registry         'Ide tároljuk le az összes adatot.
    Dim PersonsInRegistry As OpenNETCF.Win32.RegistryKey  'Ide tároljuk le az sablonSSM\-ben található nevek listáját.

    'Deklarálunk egy változót, amelyben egy személy kérdésére adott válaszait újra egy stringben fogjuk eltárolni, különben nem mentené el a Registry.
    Dim AnswaresMentes As String    'A kérdésre adott válaszokat (Answares(i)) egy string-é konvertálva jegyezzük meg.
    ''' <summary>
    ''' When True, the map draws every checked person from the registry; when False, it draws only
    ''' the answers currently held in Answares.
    ''' </summary>
    Dim MorePerson As Boolean = False      'Ez a változó jelzi, hogy több személyt akarunk lekérdezni egyszerre.
    Dim NoBody As Boolean           'Ez a változó jelzi, hogy van-e személy a Registry-ben.

    'Deklarálunk egy Ujkar változót, amelyben a kódról konvertált karakter lesz tárolva mielőtt a kod string-hez hozzáadnánk, ha esetleg módosítanánk kicsit.
    Dim ujkar As Char

    'Deklarálunk egy Assembly és Bitmap-okat, amelyen majd beállíthatóvá válnak az embedded Resoúrce-ok.
    Dim Asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
    ''' <summary>
    ''' These resource names must match the embedded resource names exactly, including the namespace
    ''' prefix. They are loaded when the form is constructed.
    ''' </summary>
    Dim LogoJPG As New Bitmap(Asm.GetManifestResourceStream("Social_style.logo.jpg"))
    Dim WelcomeJPG As New Bitmap(Asm.GetManifestResourceStream("Social_style.a.jpg"))
    Dim BackGround As New Bitmap(Asm.GetManifestResourceStream("Social_style.Map.jpg"))

    Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'A Kérdések tömb feltöltése, az első változóba az első kérdés kerül.
        Welcome.Image = WelcomeJPG
        AboutLogo.Image = LogoJPG

        ' The position of each statement decides which average it counts toward, so inserting or
        ' reordering a question changes every score and breaks previously saved answer strings.
        Questions.SetValue("Express convictions publicly", 1)
        Questions.SetValue("Try to convince others", 2)
        Questions.SetValue("Take charge of situation", 3)
        Questions.SetValue("Speak out strongly", 4)
        Questions.SetValue("Confront tense situations", 5)
        Questions.SetValue("Competitive", 6)
        Questions.SetValue("Directive", 7)
        Questions.SetValue("Risk-taker", 8)
        Questions.SetValue("Show initiative", 9)
        Questions.SetValue("Able to make quick decisions", 10)
        Questions.SetValue("Leaning forward when speaking", 11)
        Questions.SetValue("Making eye contact", 12)
        Questions.SetValue("Moving and speaking quickly", 13)
        Questions.SetValue("Rather making statements than questions", 14)
        Questions.SetValue("Seldom dominate", 15)
        Questions.SetValue("Keep his/her opinion", 16)
        Questions.SetValue("Let others take initiative", 17)
        Questions.SetValue("Make decisions slowly", 18)
        Questions.SetValue("Tend to ask questions, than making statements", 19)
        Questions.SetValue("Avoid eye contact", 20)
        Questions.SetValue("Speak slowly and softly", 21)
        Questions.SetValue("Move stiffly or slowly", 22)
        Questions.SetValue("Readily express any emotion", 23)
        Questions.SetValue("People-oriented", 24)
        Questions.SetValue("Appear warm, approachable", 25)
        Questions.SetValue("Tend to be playful, friendly in conversion", 26)
        Questions.SetValue("Use opinions rather than facts", 27)
        Questions.SetValue("Move freely", 28)
        Questions.SetValue("Gesture frequently", 29)
        Questions.SetValue("Show a lot of expression in faces and voices", 30)
        Questions.SetValue("Tend to be informal in dress", 31)
        Questions.SetValue("Undisciplined about time", 32)
        Questions.SetValue("Control emotions", 33)
        Questions.SetValue("Intellectual, formal, businesslike", 34)
        Questions.SetValue("Cautious", 35)
        Questions.SetValue("Serious", 36)
        Questions.SetValue("Use facts", 37)
        Questions.SetValue("Talk-oriented (focus on the subject matter inconversation)", 38)
        Questions.SetValue("Appear cool, aloaf, impersonal", 39)
        Questions.SetValue("Control face expressions, hands, voices", 40)
        Questions.SetValue("Formal in dress", 41)
        Questions.SetValue("Very punctual", 42)


        'Choose person form
        ChoosePersons.Activation = ItemActivation.OneClick    'Only one activation method at time is allowed when the Form Loads!
        ChoosePersons.Activation = ItemActivation.TwoClick    'Now it's OK.

        If Registered() Then
            RegCode.Text = "Thank you for registering!"
            RegCode.ReadOnly = True
            RegisterButton.Enabled = False
        End If

        Kirak("welcome")

    End Sub

    Private Sub NextQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextQuestion.Click

        SaveAnsware()

        i = i + 1
        ReadQuestion()

        'If we answered the latest question we must hide the "Next" button.
        If i = 42 Then
            NextQuestion.Visible = False     'Now this button is invisible!
        End If

        'If the "Previous" button is invisible, make it visible.
        PreviousQuestion.Visible = True

        'If all question is answared the Evaluate button makes visible.
        If IsComplete() Then
            Evaluate.Visible = True
        End If

    End Sub

    Private Sub PreviousQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousQuestion.Click

        SaveAnsware()

        i = i - 1
        ReadQuestion()

        'If we answared the First question we must hide Previous button.
        If i = 1 Then
            PreviousQuestion.Visible = False    'Now this button is invisible!
        End If

        'If the "Next" button is invisible, make it visible.
        NextQuestion.Visible = True

        'If all question is answared the Evaluate button makes visible.
        If IsComplete() Then
            Evaluate.Visible = True
        End If

    End Sub

    Private Sub SaveAnsware()

        'If we check a radio button the value will be save to the answares array with one element.
        If Rate1.Checked Then
            Answares.SetValue(1, i)
        End If

        If Rate2.Checked Then
            Answares.SetValue(2, i)
        End If

        If Rate3.Checked Then
            Answares.SetValue(3, i)
        End If

        If Rate4.Checked Then
            Answares.SetValue(4, i)
        End If

        If Rate5.Checked Then
            Answares.SetValue(5, i)
        End If

    End Sub

    Private Sub ReadQuestion()

        Question.Text = Questions.GetValue(i)

        'If the question was not answared the radio buttons are not checked!
        'If the question was answared we show it in the radio buttons.
        Select Case Answares.GetValue(i)

            ' Setting a radio button to True clears the others in its group, but setting False
            ' does not, so an unanswered question clears all five explicitly.
            Case 0
                Rate1.Checked = False
                Rate2.Checked = False
                Rate3.Checked = False
                Rate4.Checked = False
                Rate5.Checked = False

            Case 1
                Rate1.Checked = True

            Case 2
                Rate2.Checked = True

            Case 3
                Rate3.Checked = True

            Case 4
                Rate4.Checked = True

            Case 5
                Rate5.Checked = True

        End Select

    End Sub

    ''' <summary>
    ''' A 0 in Answares means unanswered, because ratings are only ever stored as 1 to 5.
    ''' </summary>
    Public Function IsComplete() As Boolean
        'We check that the questions are all answared!
        'At first we assume that all questions have been answered.
        IsComplete = True

        'for every element of the answares array
        For j = 1 To 42
            'if an element of the answares array = 0
            If Answares.GetValue(j) = 0 Then
                'the question is not answared and IsComplete is false!
                IsComplete = False
                ' Pushes the counter past the loop bound so the loop stops at the first unanswered
                ' question.
                j = 43
            End If
        Next j
    End Function

    Function CalculateAssertiveness(ByVal Answares As Array) As Single
        Sum = 0
        'We calculate the Assertive avarage and we save to AssertiveAvg variable.
        For j = 1 To 14
            Sum = Sum + Answares.GetValue(j)
        Next j
        ' "/" on integers gives a floating result in Visual Basic, so the average is not
        ' truncated. For example, sum 56 gives 56 / 14 = 4.0.
        AssertiveAvg = Sum / 14


        Sum = 0
        'We calculate the Unassertive avarage and we save to UnassertiveAvg variable.
        For j = 15 To 22
            Sum = Sum + Answares.GetValue(j)
        Next j
        UnassertiveAvg = Sum / 8

        ' With every answer between 1 and 5, each average lies between 1 and 5, so the result
        ' ranges from -4 to 4. For example, 4.0 - 2.5 = 1.5.
        CalculateAssertiveness = (AssertiveAvg - UnassertiveAvg)

    End Function

    Function CalculateResponsiveness(ByVal Answares As Array) As Single
        Sum = 0
        'We calculate the HiRes avarage and we save to HiResAvg variable.
        For j = 23 To 32
            Sum = Sum + Answares.GetValue(j)
        Next j
        HiResAvg = Sum / 10

        Sum = 0
        'We calculate the LoRes avarage and we save to LoResAvg variable.
        For j = 33 To 42
            Sum = Sum + Answares.GetValue(j)
        Next j
        LoResAvg = Sum / 10

        CalculateResponsiveness = (HiResAvg - LoResAvg)
    End Function

    Private Sub Evaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Evaluate.Click

        Assertiveness = CalculateAssertiveness(Answares)
        Responsiveness = CalculateResponsiveness(Answares)

        'If the test is Evaluated we save the results in the Registry.
        AnswaresMentes = ""     'EsteÜres Answares Mentés Változó!
        ' Cleared so that the paint handler draws the person currently held in Answares rather
        ' than the people checked in the list.
        MorePerson = False
        For i = 1 To 42
            ' Each answer is a single digit from 1 to 5, so the string is always 42 characters
            ' long and can be split back one character per answer.
            AnswaresMentes = AnswaresMentes & Answares.GetValue(i)
        Next i


        If Registered() Then
            ' The person's name is the value name, so evaluating a name that already exists
            ' replaces that person's stored answers. Unregistered copies show the map but save
            ' nothing.
            OpenNETCF.Win32.Registry.CurrentUser.CreateSubKey("\software\Evtanex.com\SSM").SetValue(PersonName.Text, AnswaresMentes)
        End If


        'Show the MapGraphic.
        MapGraphic.Refresh()
        Kirak("mapgraphic")

    End Sub

    Private Sub MapGraphic_Paint(ByVal sender As System.Object, ByVal pe As System.Windows.Forms.PaintEventArgs) Handles MapGraphic.Paint
        Dim Map As Graphics = pe.Graphics

        Map.DrawImage(BackGround, 0, 0)
        If MorePerson = True Then
            For i = 1 To ChoosePersons.Items.Count
                If ChoosePersons.Items(i - 1).Checked Then

                    ' The value name is the person's name as shown in the list, and the value is
                    ' the 42-digit answer string saved by Evaluate_Click.
                    PersonsInRegistry = OpenNETCF.Win32.Registry.CurrentUser.OpenSubKey("Software\Evtanex.com\SSM\")
                    OnePersonInRegistry = PersonsInRegistry.GetValue(ChoosePersons.Items(i - 1).Text)
                    PersonsInRegistry.Close()
                    'Kiértékeljük ezt a személyt.

                    For j = 0 To 41
                        ' Each answer is stored as exactly one character, so string position j
                        ' holds answer j + 1. This overwrites Answares: after painting, it holds
                        ' the last checked person's answers.
                        Answares.SetValue(CInt(OnePersonInRegistry.Substring(j, 1)), j + 1)
                    Next

                    ' The map centre is at 120, with 24 pixels per unit, so -4 to 4 maps to 24 to
                    ' 216. Assertiveness 1.5 gives X = 156. The Single is rounded when it is
                    ' assigned to the Integer field.
                    X = 120 + CalculateAssertiveness(Answares) * 24
                    ' The sign is reversed, so higher responsiveness is drawn higher on the map.
                    ' Responsiveness 1.0 gives Y = 96.
                    Y = 120 - CalculateResponsiveness(Answares) * 24

                    'Vonalak
                    Map.DrawRectangle(myPen, X - 1, Y - 1, 2, 2)
                    Map.DrawLine(myPen, X, Y - 2, X, Y + 2)
                    Map.DrawLine(myPen, X - 2, Y, X + 2, Y)
                    Map.DrawString(ChoosePersons.Items(i - 1).Text, myFont, MyBrush, StringPosX(Map, ChoosePersons.Items(i - 1).Text, X), StringPosY(Map, ChoosePersons.Items(i - 1).Text, Y))
                End If
            Next
        Else

            X = 120 + CalculateAssertiveness(Answares) * 24
            Y = 120 - CalculateResponsiveness(Answares) * 24


            'Vonalak
            Map.DrawRectangle(myPen, X - 1, Y - 1, 2, 2)
            Map.DrawLine(myPen, X, Y - 2, X, Y + 2)
            Map.DrawLine(myPen, X - 2, Y, X + 2, Y)
            Map.DrawString(PersonName.Text, myFont, MyBrush, StringPosX(Map, PersonName.Text, X), StringPosY(Map, PersonName.Text, Y))
        End If
    End Sub

    Function StringPosX(ByVal Map As Graphics, ByVal Name As String, ByVal X As Integer) As Integer
        ' For a marker in the right half of the map, the name is drawn to its left; otherwise it
        ' is drawn to its right. The 2 pixels keep the text clear of the marker.
        If X > 120 Then
            StringPosX = X - CInt(Map.MeasureString(Name, myFont).Width) - 2
        Else
            StringPosX = X + 2
        End If
    End Function

    Function StringPosY(ByVal Map As Graphics, ByVal Name As String, ByVal Y As Integer) As Integer
        ' For a marker below the centre line, the name is drawn under it; otherwise it is drawn
        ' above, offset by the measured text height.
        If Y > 120 Then
            StringPosY = Y + 2
        Else
            StringPosY = Y - CInt(Map.MeasureString(Name, myFont).Height) - 2
        End If
    End Function

    Private Sub MapGraphic_Show()
        MapGraphic.Visible = True     'Megjeleníti 
        MapGraphic.BringToFront()
        ExplainButton.Visible = True
        ExplainButton.BringToFront()
    End Sub

    Private Sub MapGraphic_Hide()
        MapGraphic.Visible = False
        ExplainButton.Visible = False
    End Sub

    Private Sub TestForm_Hide()
        EnterName.Visible = False
        PersonName.Visible = False
        Question.Visible = False
        Rate1.Visible = False
        Rate2.Visible = False
        Rate3.Visible = False
        Rate4.Visible = False
        Rate5.Visible = False
        PreviousQuestion.Visible = False
        NextQuestion.Visible = False
        Evaluate.Visible = False
        Exactly.Visible = False
        NotAtAll.Visible = False
        Neutral.Visible = False
    End Sub

    Private Sub TestForm_Show()
        EnterName.Visible = True
        PersonName.Visible = True
        Question.Visible = True
        Rate1.Visible = True
        Rate2.Visible = True
        Rate3.Visible = True
        Rate4.Visible = True
        Rate5.Visible = True
        NotAtAll.Visible = True
        Exactly.Visible = True
        Neutral.Visible = True

        EnterName.BringToFront()
        PreviousQuestion.BringToFront()
        NextQuestion.BringToFront()
        PersonName.BringToFront()
        Question.BringToFront()
        Rate1.BringToFront()
        Rate2.BringToFront()
        Rate3.BringToFront()
        Rate4.BringToFront()
        Rate5.BringToFront()

        i = 1
        PreviousQuestion.BringToFront()
        PreviousQuestion.Visible = False

        NextQuestion.Visible = True


        ReadQuestion()

        Evaluate.Visible = False
        Evaluate.BringToFront()
        Exactly.BringToFront()
        NotAtAll.BringToFront()
        Neutral.BringToFront()
    End Sub

    Private Sub Welcome_Show()
        Welcome.Visible = True
    End Sub

    Private Sub Welcome_Hide()
        Welcome.Visible = False
    End Sub

    Private Sub ViewForm_Show()
        ChoosePersons.Visible = True
        ChoosePersons.BringToFront()
        ShowMap.Visible = True
        ShowMap.BringToFront()
        Label7.Visible = True
        Label7.Text = "Select the persons you want to display in the map!"
        Label7.BringToFront()
    End Sub

    Private Sub ViewForm_Hide()
        ChoosePersons.Visible = False
        ShowMap.Visible = False
        Label7.Visible = False
    End Sub

    Private Sub EditChoosePersonForm_Show()
        ChoosePersons.Visible = True
        ChoosePersons.BringToFront()
        Label8.Visible = True
        Label8.BringToFront()
    End Sub

    Private Sub EditChoosePersonForm_Hide()
        ChoosePersons.Visible = False
        Label8.Visible = False
    End Sub

    Private Sub RegisterForm_Show()
        Label9.Visible = True
        Label9.BringToFront()
        PPCID.Visible = True
        PPCID.Text = OpenNETCF.Win32.Core.GetDeviceID
        PPCID.BringToFront()
        Label10.Visible = True
        Label10.BringToFront()
        RegCode.Visible = True
        RegCode.BringToFront()
        RegisterButton.Visible = True
        RegisterButton.BringToFront()
    End Sub

    Private Sub RegisterForm_Hide()
        Label9.Visible = False
        PPCID.Visible = False
        Label10.Visible = False
        RegCode.Visible = False
        RegisterButton.Visible = False
    End Sub

    Private Sub DeleteForm_Show()
        ChoosePersons.Visible = True
        ChoosePersons.BringToFront()
        DeleteButton.Visible = True
        DeleteButton.BringToFront()
        Label7.Visible = True
        Label7.Text = "Select the persons you want to delete from the database!"
        Label7.BringToFront()
    End Sub

    Private Sub DeleteForm_Hide()
        ChoosePersons.Visible = False
        DeleteButton.Visible = False
        Label7.Visible = False
    End Sub

    ''' <summary>
    ''' Every screen is hidden first, then only the named one is shown. An unknown name leaves every
    ''' screen hidden.
    ''' </summary>
    Private Sub Kirak(ByVal Form As String)
        'Bezárjuk az összes formot.
        Welcome_Hide()
        About_Hide()
        TestForm_Hide()
        MapGraphic_Hide()
        ViewForm_Hide()
        EditChoosePersonForm_Hide()
        RegisterForm_Hide()
        DeleteForm_Hide()

        'A Form érték alapján meghívjuk a hozzátartozó Megjelenítő-t.
        Select Case Form
            Case "welcome"
                Welcome_Show()
            Case "about"
                About_Show()
            Case "testform"
                TestForm_Show()
            Case "mapgraphic"
                MapGraphic_Show()
            Case "viewform"
                ViewForm_Show()
            Case "edittestform"
                EditChoosePersonForm_Show()
            Case "registerform"
                RegisterForm_Show()
            Case "deleteform"
                DeleteForm_Show()
        End Select
    End Sub

    Private Sub About_Show()
        AboutLogo.Visible = True
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = True
        Label5.Visible = True
        Label6.Visible = True

        AboutOK.Visible = True

        AboutLogo.BringToFront()
        Label1.BringToFront()
        Label2.BringToFront()
        Label3.BringToFront()
        Label4.BringToFront()
        Label5.BringToFront()
        Label6.BringToFront()
        AboutOK.BringToFront()
    End Sub

    Private Sub About_Hide()
        AboutLogo.Visible = False
        Label1.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        Label6.Visible = False

        AboutOK.Visible = False
    End Sub

    Private Sub AboutOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutOK.Click
        Kirak("welcome")
    End Sub

    Private Sub ExitMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenu.Click
        Application.Exit()
    End Sub

    Private Sub AboutMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenu.Click
        Kirak("about")
    End Sub

    Private Sub HelpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click
        OpenNETCF.Diagnostics.Process.Start("peghelp.exe", "SSM.htm")
    End Sub

    'Térkép menüpont
    Private Sub NewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMenu.Click
        Array.Clear(Answares, 0, Answares.Length)
        Kirak("testform")
    End Sub

    'Lekérdezések menüpont
    Private Sub ViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenu.Click
        PopulatePersonsListView(True)
        Kirak("viewform")
    End Sub


    Private Sub ShowMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMap.Click
        ' Must be set before Refresh, because the paint handler decides from this flag whether to
        ' read the checked people from the registry.
        MorePerson = True
        MapGraphic.Refresh()
        Kirak("mapgraphic")
    End Sub

    'Módosítás menüpont
    Private Sub EditMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenu.Click
        PopulatePersonsListView(False)
        Kirak("edittestform")
    End Sub

    Private Sub PopulatePersonsListView(ByVal WithCheckBox As Boolean)
        Dim CurrentPerson As String
        Dim NewPerson As ListViewItem

        'El akarjuk tüntetni az összes kiértékelt személyt, akik a Registry-ben vannak tárolva.
        PersonsInRegistry = Registry.CurrentUser.OpenSubKey("Software\Evtanex.com\SSM")          'Meg akarjuk nyitni a Evtanex.com\SSM\ mappát, ahol az adatok találhatóak.

        'Hány személy van a registry-ben?

        NoBody = True
        If Not (PersonsInRegistry Is Nothing) Then

            If PersonsInRegistry.ValueCount <> 0 Then
                ' This replaces the 20-element array with one exactly as long as the number of
                ' stored values, one name per saved person.
                AllPersons = PersonsInRegistry.GetValueNames()          'Az utolsó mentett név sztringtomb formájában belepakolása az AllPersons tömbbe.
                NoBody = False
            End If
            PersonsInRegistry.Close()
        End If


        'Ha nincs senki, akkor eltüntetjük az olyan infókat, mint pl törlés.
        'Ellenkező esetben meg megjelenítjük
        'Mivel a Select menüpont a háttérben van, ezért előre menni kell.

        j = ChoosePersons.Items.Count
        For i = 1 To j
            ChoosePersons.Items.RemoveAt(0)
        Next

        i = 0

        ' Without saved people, one disabled placeholder row is shown, and the map and delete
        ' buttons are disabled.
        If NoBody Then

            NewPerson = New ListViewItem            'Létre hozunk egy új személyt.
            NewPerson.Text = "No person evaluated yet!"
            ChoosePersons.Items.Add(NewPerson)

            ChoosePersons.Enabled = False
            ShowMap.Enabled = False
            DeleteButton.Enabled = False
            ChoosePersons.CheckBoxes = False

        Else                                        'Ha van legalább egy személy a Registry-ben...

            ChoosePersons.Enabled = True
            ShowMap.Enabled = True
            DeleteButton.Enabled = True

            'Betöltjük a személyek nevét a ListView1 komponesbe!
            For Each CurrentPerson In AllPersons
                NewPerson = New ListViewItem
                NewPerson.Text = CurrentPerson
                ChoosePersons.Items.Add(NewPerson)
                ChoosePersons.CheckBoxes = WithCheckBox
            Next
        End If

        ' With check boxes, a single tap only toggles the box and a double tap activates the item.
        ' Without them, a single tap opens the person for editing.
        ChoosePersons.Activation = ItemActivation.OneClick
        If WithCheckBox Then ChoosePersons.Activation = ItemActivation.TwoClick
    End Sub

    Private Sub ChoosePersons_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChoosePersons.ItemActivate

        'Kiértékeljük ezt a személyt.
        PersonsInRegistry = Registry.CurrentUser.OpenSubKey("Software\Evtanex.com\SSM\")
        OnePersonInRegistry = PersonsInRegistry.GetValue(ChoosePersons.Items(ChoosePersons.SelectedIndices(0)).Text)
        PersonsInRegistry.Close()


        'Itt amennyiben szükséges kiíratjuk ennek a személynek az értékelését.
        For j = 0 To 41
            Answares.SetValue(CInt(OnePersonInRegistry.Substring(j, 1)), j + 1)
        Next

        PersonName.Text = ChoosePersons.Items(ChoosePersons.SelectedIndices(0)).Text


        ' TestForm_Show resets the index to question 1 and calls ReadQuestion, so the loaded
        ' answers appear on the radio buttons immediately.
        Kirak("testform")

    End Sub

    Private Sub RegisterMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterMenu.Click
        Kirak("registerform")
    End Sub

    Private Sub RegisterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterButton.Click

        If CalculateKod() = RegCode.Text Then
            OpenNETCF.Win32.Registry.CurrentUser.SetValue("Software\Evtanex.com\SSM\RegCode", RegCode.Text)
            RegCode.Text = "Registered product"     'Ha OK akkor..
            RegCode.ReadOnly = True

        End If

    End Sub

    Function CalculateKod() As String
        kod = ""
        'i is my counter that must be set to Zero.
        For i = 0 To OpenNETCF.Win32.Core.GetDeviceID().Length - 1
            eredetikar = Asc(OpenNETCF.Win32.Core.GetDeviceID().Substring(i, 1))
            ' Each device ID character becomes one code character. The expression keeps only the
            ' fractional part of a large product, which lies in [0, 1); times 76 and truncated,
            ' that gives 0 to 75, so the character code before remapping is 48 to 123.
            ujkar = Chr(Int(48 + (eredetikar * 39254.3134 + 54 + (i + 1) * 32134.451 - Int(eredetikar * 39254.3134 + 54 + (i + 1) * 32134.451)) * 76))

            '"ujkar" conversion for suitability the use of registry.

            Select Case Asc(ujkar)
                Case 58
                    ujkar = "3"
                Case 59
                    ujkar = "4"
                Case 60
                    ujkar = "5"
                Case 61
                    ujkar = "6"
                Case 62
                    ujkar = "7"
                Case 63
                    ujkar = "8"
                Case 64
                    ujkar = "9"
                Case 91
                    ujkar = "1"
                Case 92
                    ujkar = "2"
                Case 93
                    ujkar = "3"
                Case 94
                    ujkar = "4"
                Case 95
                    ujkar = "5"
                Case 96
                    ujkar = "6"
            End Select

            kod = kod + ujkar

        Next i
        CalculateKod = kod
    End Function

    Public Function Registered() As Boolean
        Registered = False

        ' Reads the same value name that RegisterButton_Click writes, and recomputes the expected
        ' code on every call.
        If Registry.CurrentUser.GetValue("Software\Evtanex.com\SSM\RegCode") = CalculateKod() Then
            Registered = True
        End If
    End Function

    Private Sub DeleteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenu.Click
        PopulatePersonsListView(True)
        Kirak("deleteform")
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        'Megnyitjuk a Evtanex.com/SSM kulcsot, hogy lehessen benne keresni.
        PersonsInRegistry = Registry.CurrentUser.OpenSubKey("Software\Evtanex.com\SSM", True)

        'Végigmegy a Check Box-okon, és amelyikre rá klikkeltek azt kitörli a Registry-ből.
        For i = 1 To ChoosePersons.Items.Count
            If ChoosePersons.Items(i - 1).Checked Then
                ' The item text is used as the registry value name, so the list must come from
                ' GetValueNames unchanged.
                PersonsInRegistry.DeleteValue(ChoosePersons.Items(i - 1).Text)
            End If
        Next

        PersonsInRegistry.Close()

        Kirak("welcome")
    End Sub

    Private Sub ExplainButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExplainButton.Click
        OpenNETCF.Diagnostics.Process.Start("peghelp.exe", "SSM.htm")
    End Sub

End Class
