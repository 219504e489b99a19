Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Question As System.Windows.Forms.Label
    Friend WithEvents Rate1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rate2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rate4 As System.Windows.Forms.RadioButton
    Friend WithEvents Welcome As System.Windows.Forms.PictureBox
    Friend WithEvents ExplainButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents Neutral As System.Windows.Forms.Label
    Friend WithEvents Exactly As System.Windows.Forms.Label
    Friend WithEvents NotAtAll As System.Windows.Forms.Label
    Friend WithEvents EnterName As System.Windows.Forms.Label
    Friend WithEvents RegisterButton As System.Windows.Forms.Button
    Friend WithEvents RegCode As System.Windows.Forms.TextBox
    Friend WithEvents ChoosePersons As System.Windows.Forms.ListView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents AboutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Rate5 As System.Windows.Forms.RadioButton
    Friend WithEvents PreviousQuestion As System.Windows.Forms.Button
    Friend WithEvents Rate3 As System.Windows.Forms.RadioButton
    Friend WithEvents NextQuestion As System.Windows.Forms.Button
    Friend WithEvents PPCID As System.Windows.Forms.Label
    Friend WithEvents PersonName As System.Windows.Forms.TextBox
    Friend WithEvents Evaluate As System.Windows.Forms.Button
    Friend WithEvents MapGraphic As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Persons As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AboutLogo As System.Windows.Forms.PictureBox
    Friend WithEvents AboutOK As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ShowMap As System.Windows.Forms.Button
    Friend WithEvents NewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RegisterMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.NewMenu = New System.Windows.Forms.MenuItem()
        Me.ViewMenu = New System.Windows.Forms.MenuItem()
        Me.EditMenu = New System.Windows.Forms.MenuItem()
        Me.DeleteMenu = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.AboutMenu = New System.Windows.Forms.MenuItem()
        Me.HelpMenu = New System.Windows.Forms.MenuItem()
        Me.RegisterMenu = New System.Windows.Forms.MenuItem()
        Me.ExitMenu = New System.Windows.Forms.MenuItem()
        Me.Question = New System.Windows.Forms.Label()
        Me.Rate1 = New System.Windows.Forms.RadioButton()
        Me.Rate2 = New System.Windows.Forms.RadioButton()
        Me.Rate3 = New System.Windows.Forms.RadioButton()
        Me.Rate4 = New System.Windows.Forms.RadioButton()
        Me.Rate5 = New System.Windows.Forms.RadioButton()
        Me.PreviousQuestion = New System.Windows.Forms.Button()
        Me.NextQuestion = New System.Windows.Forms.Button()
        Me.PersonName = New System.Windows.Forms.TextBox()
        Me.Evaluate = New System.Windows.Forms.Button()
        Me.MapGraphic = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AboutLogo = New System.Windows.Forms.PictureBox()
        Me.AboutOK = New System.Windows.Forms.Button()
        Me.ChoosePersons = New System.Windows.Forms.ListView()
        Me.Persons = New System.Windows.Forms.ColumnHeader()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ShowMap = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PPCID = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RegCode = New System.Windows.Forms.TextBox()
        Me.RegisterButton = New System.Windows.Forms.Button()
        Me.EnterName = New System.Windows.Forms.Label()
        Me.NotAtAll = New System.Windows.Forms.Label()
        Me.Exactly = New System.Windows.Forms.Label()
        Me.Neutral = New System.Windows.Forms.Label()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ExplainButton = New System.Windows.Forms.Button()
        Me.Welcome = New System.Windows.Forms.PictureBox()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MainMenu1.MenuItems.Add(Me.ExitMenu)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.NewMenu)
        Me.MenuItem1.MenuItems.Add(Me.ViewMenu)
        Me.MenuItem1.MenuItems.Add(Me.EditMenu)
        Me.MenuItem1.MenuItems.Add(Me.DeleteMenu)
        Me.MenuItem1.Text = "Map"
        '
        'NewMenu
        '
        Me.NewMenu.Text = "New"
        '
        'ViewMenu
        '
        Me.ViewMenu.Text = "View"
        '
        'EditMenu
        '
        Me.EditMenu.Text = "Edit"
        '
        'DeleteMenu
        '
        Me.DeleteMenu.Text = "Delete"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.AboutMenu)
        Me.MenuItem2.MenuItems.Add(Me.HelpMenu)
        Me.MenuItem2.MenuItems.Add(Me.RegisterMenu)
        Me.MenuItem2.Text = "Help"
        '
        'AboutMenu
        '
        Me.AboutMenu.Text = "About"
        '
        'HelpMenu
        '
        Me.HelpMenu.Text = "Help"
        '
        'RegisterMenu
        '
        Me.RegisterMenu.Text = "Register"
        '
        'ExitMenu
        '
        Me.ExitMenu.Text = "Exit"
        '
        'Question
        '
        Me.Question.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Question.Location = New System.Drawing.Point(8, 56)
        Me.Question.Size = New System.Drawing.Size(216, 40)
        Me.Question.Text = "Label1"
        Me.Question.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Rate1
        '
        Me.Rate1.Location = New System.Drawing.Point(32, 104)
        Me.Rate1.Size = New System.Drawing.Size(16, 16)
        '
        'Rate2
        '
        Me.Rate2.Location = New System.Drawing.Point(72, 104)
        Me.Rate2.Size = New System.Drawing.Size(16, 16)
        Me.Rate2.Text = "RadioButton2"
        '
        'Rate3
        '
        Me.Rate3.Location = New System.Drawing.Point(112, 104)
        Me.Rate3.Size = New System.Drawing.Size(16, 16)
        Me.Rate3.Text = "RadioButton3"
        '
        'Rate4
        '
        Me.Rate4.Location = New System.Drawing.Point(152, 104)
        Me.Rate4.Size = New System.Drawing.Size(16, 16)
        Me.Rate4.Text = "RadioButton4"
        '
        'Rate5
        '
        Me.Rate5.Location = New System.Drawing.Point(192, 104)
        Me.Rate5.Size = New System.Drawing.Size(16, 16)
        Me.Rate5.Text = "RadioButton5"
        '
        'PreviousQuestion
        '
        Me.PreviousQuestion.Location = New System.Drawing.Point(8, 152)
        Me.PreviousQuestion.Size = New System.Drawing.Size(104, 40)
        Me.PreviousQuestion.Text = "Previous"
        '
        'NextQuestion
        '
        Me.NextQuestion.Location = New System.Drawing.Point(120, 152)
        Me.NextQuestion.Size = New System.Drawing.Size(104, 40)
        Me.NextQuestion.Text = "Next"
        '
        'PersonName
        '
        Me.PersonName.Location = New System.Drawing.Point(8, 24)
        Me.PersonName.Size = New System.Drawing.Size(216, 20)
        Me.PersonName.Text = ""
        '
        'Evaluate
        '
        Me.Evaluate.Location = New System.Drawing.Point(64, 200)
        Me.Evaluate.Size = New System.Drawing.Size(104, 40)
        Me.Evaluate.Text = "Evaluate"
        '
        'MapGraphic
        '
        Me.MapGraphic.Size = New System.Drawing.Size(280, 248)
        Me.MapGraphic.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 199)
        Me.Label5.Size = New System.Drawing.Size(200, 16)
        Me.Label5.Text = "Version 1.0.0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 151)
        Me.Label6.Size = New System.Drawing.Size(200, 16)
        Me.Label6.Text = "info@ssm-software.example"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label6.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 79)
        Me.Label1.Size = New System.Drawing.Size(192, 16)
        Me.Label1.Text = "SSM - Social Style Matrix"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label1.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 175)
        Me.Label4.Size = New System.Drawing.Size(200, 16)
        Me.Label4.Text = "Copyright 2004. All rights reserved."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 127)
        Me.Label3.Size = New System.Drawing.Size(200, 16)
        Me.Label3.Text = "http://www.ssm-software.example"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 103)
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.Text = "This is a Matrix too."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label2.Visible = False
        '
        'AboutLogo
        '
        Me.AboutLogo.Location = New System.Drawing.Point(8, 24)
        Me.AboutLogo.Size = New System.Drawing.Size(224, 24)
        Me.AboutLogo.Visible = False
        '
        'AboutOK
        '
        Me.AboutOK.Location = New System.Drawing.Point(68, 223)
        Me.AboutOK.Size = New System.Drawing.Size(96, 24)
        Me.AboutOK.Text = "OK"
        Me.AboutOK.Visible = False
        '
        'ChoosePersons
        '
        Me.ChoosePersons.CheckBoxes = True
        Me.ChoosePersons.Columns.Add(Me.Persons)
        Me.ChoosePersons.FullRowSelect = True
        Me.ChoosePersons.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ChoosePersons.Location = New System.Drawing.Point(0, 32)
        Me.ChoosePersons.Size = New System.Drawing.Size(240, 250)
        Me.ChoosePersons.View = System.Windows.Forms.View.Details
        '
        'Persons
        '
        Me.Persons.Text = "Name"
        Me.Persons.Width = 238
        '
        'Label7
        '
        Me.Label7.Size = New System.Drawing.Size(240, 32)
        Me.Label7.Text = "Select the persons you want to display in the map!"
        Me.Label7.Visible = False
        '
        'ShowMap
        '
        Me.ShowMap.Location = New System.Drawing.Point(176, 232)
        Me.ShowMap.Size = New System.Drawing.Size(56, 24)
        Me.ShowMap.Text = "Show"
        Me.ShowMap.Visible = False
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(240, 24)
        Me.Label8.Text = "Select the person you want to edit!"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.Size = New System.Drawing.Size(240, 48)
        Me.Label9.Text = "Please go to http://www.ssm-software.example/registerapp.php and enter the following code:"
        '
        'PPCID
        '
        Me.PPCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PPCID.Location = New System.Drawing.Point(0, 64)
        Me.PPCID.Size = New System.Drawing.Size(240, 40)
        Me.PPCID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 120)
        Me.Label10.Size = New System.Drawing.Size(240, 32)
        Me.Label10.Text = "Please enter here the code, you received on the web page:"
        '
        'RegCode
        '
        Me.RegCode.Location = New System.Drawing.Point(0, 168)
        Me.RegCode.Size = New System.Drawing.Size(240, 20)
        Me.RegCode.Text = ""
        Me.RegCode.WordWrap = False
        '
        'RegisterButton
        '
        Me.RegisterButton.Location = New System.Drawing.Point(64, 200)
        Me.RegisterButton.Size = New System.Drawing.Size(104, 24)
        Me.RegisterButton.Text = "Register"
        '
        'EnterName
        '
        Me.EnterName.Size = New System.Drawing.Size(240, 32)
        Me.EnterName.Text = "Name of the evaluated person:"
        '
        'NotAtAll
        '
        Me.NotAtAll.Location = New System.Drawing.Point(8, 128)
        Me.NotAtAll.Size = New System.Drawing.Size(64, 16)
        Me.NotAtAll.Text = "Not at all!"
        '
        'Exactly
        '
        Me.Exactly.Location = New System.Drawing.Point(184, 128)
        Me.Exactly.Size = New System.Drawing.Size(48, 16)
        Me.Exactly.Text = "Exactly!"
        '
        'Neutral
        '
        Me.Neutral.Location = New System.Drawing.Point(96, 128)
        Me.Neutral.Size = New System.Drawing.Size(48, 16)
        Me.Neutral.Text = "Neutral"
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(176, 232)
        Me.DeleteButton.Size = New System.Drawing.Size(56, 24)
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.Visible = False
        '
        'ExplainButton
        '
        Me.ExplainButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ExplainButton.Location = New System.Drawing.Point(0, 240)
        Me.ExplainButton.Size = New System.Drawing.Size(240, 32)
        Me.ExplainButton.Text = "Want to know what it means? Press here!"
        '
        'Welcome
        '
        Me.Welcome.Size = New System.Drawing.Size(240, 272)
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(240, 328)
        Me.Controls.Add(Me.AboutLogo)
        Me.Controls.Add(Me.Welcome)
        Me.Controls.Add(Me.ExplainButton)
        Me.Controls.Add(Me.MapGraphic)
        Me.Controls.Add(Me.ShowMap)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Evaluate)
        Me.Controls.Add(Me.NextQuestion)
        Me.Controls.Add(Me.PreviousQuestion)
        Me.Controls.Add(Me.Neutral)
        Me.Controls.Add(Me.Exactly)
        Me.Controls.Add(Me.NotAtAll)
        Me.Controls.Add(Me.Rate4)
        Me.Controls.Add(Me.Rate3)
        Me.Controls.Add(Me.Rate2)
        Me.Controls.Add(Me.Rate5)
        Me.Controls.Add(Me.Rate1)
        Me.Controls.Add(Me.EnterName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PPCID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RegisterButton)
        Me.Controls.Add(Me.RegCode)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ChoosePersons)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AboutOK)
        Me.Controls.Add(Me.PersonName)
        Me.Controls.Add(Me.Question)
        Me.Menu = Me.MainMenu1
        Me.Text = "Social Style Matrix"

    End Sub

End Class
