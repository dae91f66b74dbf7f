<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFormMain
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckedListBoxControl1 = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl2 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl3 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl4 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl5 = New DevExpress.XtraEditors.ListBoxControl()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Size = New System.Drawing.Size(800, 555)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6, Me.XtraTabPage7, Me.XtraTabPage8})
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        '
        'XtraTabPage1 (log on)
        '
        Me.XtraTabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelControl3, Me.LabelControl1, Me.TextEdit1, Me.LabelControl2, Me.TextEdit2, Me.SimpleButton1, Me.Label7, Me.SimpleButton11, Me.LabelControl18, Me.LabelControl17, Me.Label2})
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Log on"
        Me.LabelControl3.Location = New System.Drawing.Point(9, 19)
        Me.LabelControl3.Text = "Log on to your TelsaLia Planner account:"
        Me.LabelControl1.Location = New System.Drawing.Point(58, 87)
        Me.LabelControl1.Text = "User name:"
        Me.TextEdit1.Location = New System.Drawing.Point(143, 84)
        Me.TextEdit1.Size = New System.Drawing.Size(134, 20)
        Me.TextEdit1.TabIndex = 0
        Me.LabelControl2.Location = New System.Drawing.Point(58, 113)
        Me.LabelControl2.Text = "Password:"
        Me.TextEdit2.Location = New System.Drawing.Point(143, 110)
        Me.TextEdit2.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextEdit2.Size = New System.Drawing.Size(134, 20)
        Me.TextEdit2.TabIndex = 1
        Me.SimpleButton1.Location = New System.Drawing.Point(143, 149)
        Me.SimpleButton1.Size = New System.Drawing.Size(134, 22)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Log on"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(300, 87)
        Me.Label7.Visible = False
        Me.SimpleButton11.Location = New System.Drawing.Point(300, 110)
        Me.SimpleButton11.Size = New System.Drawing.Size(134, 22)
        Me.SimpleButton11.TabIndex = 3
        Me.SimpleButton11.Text = "Switch context..."
        Me.SimpleButton11.Visible = False
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseTextOptions = True
        Me.LabelControl18.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl18.Location = New System.Drawing.Point(110, 196)
        Me.LabelControl18.Size = New System.Drawing.Size(200, 30)
        Me.LabelControl18.Text = "Please wait"
        Me.LabelControl18.Visible = False
        Me.LabelControl17.Location = New System.Drawing.Point(9, 250)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 500)
        Me.Label2.Text = "#"
        '
        'XtraTabPage2 (Worship users; hidden, as the code never enables its index)
        '
        Me.XtraTabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelControl4, Me.LabelControl5, Me.CheckedListBoxControl1})
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.PageVisible = False
        Me.XtraTabPage2.Text = "User(s)"
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(9, 19)
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(270, 19)
        Me.CheckedListBoxControl1.Location = New System.Drawing.Point(6, 79)
        Me.CheckedListBoxControl1.Size = New System.Drawing.Size(406, 213)
        '
        'XtraTabPage3 (locations)
        '
        Me.XtraTabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelControl7, Me.LabelControl8, Me.ListBoxControl2, Me.ListBoxControl3, Me.SimpleButton5, Me.SimpleButton7})
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.PageEnabled = False
        Me.XtraTabPage3.Text = "Locations"
        Me.LabelControl7.Location = New System.Drawing.Point(9, 11)
        Me.LabelControl8.Location = New System.Drawing.Point(219, 11)
        Me.ListBoxControl2.Location = New System.Drawing.Point(8, 30)
        Me.ListBoxControl2.Size = New System.Drawing.Size(193, 216)
        Me.ListBoxControl3.Location = New System.Drawing.Point(219, 30)
        Me.ListBoxControl3.Size = New System.Drawing.Size(193, 216)
        Me.SimpleButton5.Location = New System.Drawing.Point(8, 252)
        Me.SimpleButton5.Size = New System.Drawing.Size(193, 35)
        Me.SimpleButton7.Location = New System.Drawing.Point(219, 252)
        Me.SimpleButton7.Size = New System.Drawing.Size(193, 35)
        '
        'XtraTabPage4 (ministers and contacts)
        '
        Me.XtraTabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelControl12, Me.LabelControl11, Me.ListBoxControl5, Me.ListBoxControl4, Me.SimpleButton6, Me.SimpleButton8})
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.PageEnabled = False
        Me.XtraTabPage4.Text = "Ministers/Contacts"
        Me.LabelControl12.Location = New System.Drawing.Point(8, 12)
        Me.LabelControl11.Location = New System.Drawing.Point(219, 12)
        Me.ListBoxControl5.Location = New System.Drawing.Point(8, 30)
        Me.ListBoxControl5.Size = New System.Drawing.Size(193, 216)
        Me.ListBoxControl4.Location = New System.Drawing.Point(219, 30)
        Me.ListBoxControl4.Size = New System.Drawing.Size(193, 216)
        Me.SimpleButton6.Location = New System.Drawing.Point(8, 252)
        Me.SimpleButton6.Size = New System.Drawing.Size(193, 35)
        Me.SimpleButton8.Location = New System.Drawing.Point(219, 252)
        Me.SimpleButton8.Size = New System.Drawing.Size(193, 35)
        '
        'XtraTabPage5 (in the planner: labels and default length)
        '
        Me.XtraTabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelControl9, Me.LabelControl10, Me.ListBoxControl1, Me.FlowLayoutPanel1, Me.LabelControl13, Me.LabelControl14, Me.SimpleButton3, Me.LabelControl15, Me.ComboBox1, Me.LabelControl16, Me.SimpleButton4})
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.PageEnabled = False
        Me.XtraTabPage5.Text = "In TelsaLia Planner"
        Me.LabelControl9.Location = New System.Drawing.Point(8, 19)
        Me.LabelControl10.Location = New System.Drawing.Point(8, 38)
        Me.ListBoxControl1.Location = New System.Drawing.Point(8, 57)
        Me.ListBoxControl1.Size = New System.Drawing.Size(182, 177)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(196, 57)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(217, 149)
        Me.LabelControl13.Location = New System.Drawing.Point(196, 221)
        Me.LabelControl14.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl14.Appearance.Options.UseBackColor = True
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.LabelControl14.Location = New System.Drawing.Point(285, 221)
        Me.LabelControl14.Size = New System.Drawing.Size(128, 37)
        Me.SimpleButton3.Enabled = False
        Me.SimpleButton3.Location = New System.Drawing.Point(285, 266)
        Me.SimpleButton3.Size = New System.Drawing.Size(128, 22)
        Me.LabelControl15.Location = New System.Drawing.Point(9, 247)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"30", "35", "40", "45", "50", "55", "60", "65", "70", "75", "80", "85", "90", "95", "100", "105", "110", "115", "120"})
        Me.ComboBox1.Location = New System.Drawing.Point(9, 266)
        Me.ComboBox1.Size = New System.Drawing.Size(51, 21)
        Me.LabelControl16.Location = New System.Drawing.Point(66, 269)
        Me.SimpleButton4.Location = New System.Drawing.Point(130, 266)
        Me.SimpleButton4.Size = New System.Drawing.Size(58, 22)
        '
        'XtraTabPage6 (web publishing)
        '
        Me.XtraTabPage6.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckEdit2, Me.CheckEdit3, Me.Label8, Me.Label9, Me.SimpleButton12, Me.WebBrowser1})
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Text = "Web publishing"
        Me.CheckEdit2.Location = New System.Drawing.Point(9, 12)
        Me.CheckEdit2.Size = New System.Drawing.Size(400, 19)
        Me.CheckEdit3.Location = New System.Drawing.Point(9, 37)
        Me.CheckEdit3.Properties.Caption = "Use the publishing details of a template"
        Me.CheckEdit3.Size = New System.Drawing.Size(400, 19)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 68)
        Me.Label8.Text = "Template:"
        Me.Label8.Visible = False
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(80, 68)
        Me.Label9.Visible = False
        Me.SimpleButton12.Location = New System.Drawing.Point(630, 63)
        Me.SimpleButton12.Size = New System.Drawing.Size(150, 23)
        Me.SimpleButton12.Text = "Choose template..."
        Me.SimpleButton12.Visible = False
        Me.WebBrowser1.Location = New System.Drawing.Point(9, 92)
        Me.WebBrowser1.Size = New System.Drawing.Size(771, 420)
        Me.WebBrowser1.Visible = False
        '
        'XtraTabPage7 (user links)
        '
        Me.XtraTabPage7.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.DataGridView1, Me.SimpleButton10})
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Text = "User(s)"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 12)
        Me.Label6.Text = "TelsaLia Worship users linked to TelsaLia Planner users:"
        Me.DataGridView1.Location = New System.Drawing.Point(9, 32)
        Me.DataGridView1.Size = New System.Drawing.Size(771, 440)
        Me.SimpleButton10.Location = New System.Drawing.Point(9, 480)
        Me.SimpleButton10.Size = New System.Drawing.Size(150, 23)
        Me.SimpleButton10.Text = "Delete user link"
        '
        'XtraTabPage8 (diagnostics)
        '
        Me.XtraTabPage8.Controls.AddRange(New System.Windows.Forms.Control() {Me.DateTimePicker1, Me.ComboBox2, Me.Button2, Me.Button3, Me.Button8, Me.Button1, Me.DataGridView2, Me.DataGridView5, Me.DataGridView3, Me.DataGridView4, Me.Button5, Me.Button6, Me.Button7, Me.TextBox1, Me.DataGridView6, Me.DataGridView7, Me.DataGridView8})
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.Text = "Diagnostics"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(8, 8)
        Me.DateTimePicker1.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(156, 8)
        Me.ComboBox2.Size = New System.Drawing.Size(160, 21)
        Me.Button2.Location = New System.Drawing.Point(324, 7)
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.Text = "List services"
        Me.Button3.Location = New System.Drawing.Point(452, 7)
        Me.Button3.Size = New System.Drawing.Size(160, 23)
        Me.Button3.Text = "Find double/missing links"
        Me.Button8.Location = New System.Drawing.Point(620, 7)
        Me.Button8.Size = New System.Drawing.Size(160, 23)
        Me.Button8.Text = "Mark all actions done"
        Me.Button1.Visible = False
        Me.DataGridView2.Location = New System.Drawing.Point(8, 36)
        Me.DataGridView2.Size = New System.Drawing.Size(382, 130)
        Me.DataGridView5.Location = New System.Drawing.Point(398, 36)
        Me.DataGridView5.Size = New System.Drawing.Size(382, 130)
        Me.DataGridView3.Location = New System.Drawing.Point(8, 172)
        Me.DataGridView3.Size = New System.Drawing.Size(382, 130)
        Me.DataGridView4.Location = New System.Drawing.Point(398, 172)
        Me.DataGridView4.Size = New System.Drawing.Size(382, 130)
        Me.Button5.Location = New System.Drawing.Point(8, 308)
        Me.Button5.Size = New System.Drawing.Size(124, 23)
        Me.Button5.Text = "Show planner event"
        Me.Button6.Location = New System.Drawing.Point(137, 308)
        Me.Button6.Size = New System.Drawing.Size(124, 23)
        Me.Button6.Text = "Delete in planner"
        Me.Button7.Location = New System.Drawing.Point(266, 308)
        Me.Button7.Size = New System.Drawing.Size(124, 23)
        Me.Button7.Text = "Delete link rows"
        Me.TextBox1.Location = New System.Drawing.Point(398, 308)
        Me.TextBox1.Multiline = True
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(382, 80)
        Me.DataGridView6.Location = New System.Drawing.Point(8, 394)
        Me.DataGridView6.Size = New System.Drawing.Size(253, 125)
        Me.DataGridView7.Location = New System.Drawing.Point(267, 394)
        Me.DataGridView7.Size = New System.Drawing.Size(253, 125)
        Me.DataGridView8.Location = New System.Drawing.Point(527, 394)
        Me.DataGridView8.Size = New System.Drawing.Size(253, 125)
        For Each oGrid As System.Windows.Forms.DataGridView In New System.Windows.Forms.DataGridView() {Me.DataGridView1, Me.DataGridView2, Me.DataGridView3, Me.DataGridView4, Me.DataGridView5, Me.DataGridView6, Me.DataGridView7, Me.DataGridView8}
            oGrid.AllowUserToAddRows = False
            oGrid.ReadOnly = True
            oGrid.MultiSelect = False
            oGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Next
        '
        'SimpleButton9, SimpleButton2, CheckEdit1 (below the tabs)
        '
        Me.CheckEdit1.Enabled = False
        Me.CheckEdit1.Location = New System.Drawing.Point(11, 566)
        Me.CheckEdit1.Size = New System.Drawing.Size(300, 19)
        Me.SimpleButton9.Location = New System.Drawing.Point(608, 563)
        Me.SimpleButton9.Size = New System.Drawing.Size(83, 23)
        Me.SimpleButton9.Text = "Oppdater"
        Me.SimpleButton9.ToolTip = "Refresh all data..."
        Me.SimpleButton9.Visible = False
        Me.SimpleButton2.Location = New System.Drawing.Point(697, 563)
        Me.SimpleButton2.Size = New System.Drawing.Size(83, 23)
        '
        'XtraFormMain
        '
        Me.ClientSize = New System.Drawing.Size(800, 595)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.CheckEdit1)
        Me.Controls.Add(Me.SimpleButton9)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Name = "XtraFormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckedListBoxControl1 As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Private _LWLocations As List(Of String)
    Private _LPLocations() As no.medarbeideren.Resources.ResourceItem
    Private _LPOrganisations() As no.medarbeideren.Resources.ResourceItem
    Private _Users As List(Of LWUser)

End Class
