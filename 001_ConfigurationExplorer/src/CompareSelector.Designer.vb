<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompareSelector
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.chkConnect = New System.Windows.Forms.CheckBox()
        Me.cmb_APP1 = New System.Windows.Forms.ComboBox()
        Me.cmb_Proj1 = New System.Windows.Forms.ComboBox()
        Me.cmb_User1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.chkConnect2 = New System.Windows.Forms.CheckBox()
        Me.cmb_APP2 = New System.Windows.Forms.ComboBox()
        Me.cmb_Proj2 = New System.Windows.Forms.ComboBox()
        Me.cmb_User2 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = Utilities.GetResourceString("TXT_Application")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = Utilities.GetResourceString("TXT_Project")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = Utilities.GetResourceString("TXT_User")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.chkConnect)
        Me.GroupBox1.Controls.Add(Me.cmb_APP1)
        Me.GroupBox1.Controls.Add(Me.cmb_Proj1)
        Me.GroupBox1.Controls.Add(Me.cmb_User1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 257)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = Utilities.GetResourceString("TXT_Workspace1")
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(250, 39)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox2.TabIndex = 24
        Me.CheckBox2.Text = Utilities.GetResourceString("TXT_OOBWorkspace")
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(250, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox1.TabIndex = 23
        Me.CheckBox1.Text = Utilities.GetResourceString("TXT_LocalWorkspace")
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'chkConnect
        '
        Me.chkConnect.AutoSize = True
        Me.chkConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkConnect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConnect.Location = New System.Drawing.Point(30, 176)
        Me.chkConnect.Name = "chkConnect"
        Me.chkConnect.Size = New System.Drawing.Size(12, 11)
        Me.chkConnect.TabIndex = 23
        Me.chkConnect.Text = "CONNECT App"
        Me.chkConnect.UseVisualStyleBackColor = True
        Me.chkConnect.Visible = True
        '
        'cmb_APP1
        '
        Me.cmb_APP1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_APP1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_APP1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK1_ChosenVertical", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmb_APP1.DropDownWidth = 450
        Me.cmb_APP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_APP1.Location = New System.Drawing.Point(30, 63)
        Me.cmb_APP1.MaxDropDownItems = 25
        Me.cmb_APP1.Name = "cmb_APP1"
        Me.cmb_APP1.Size = New System.Drawing.Size(317, 24)
        Me.cmb_APP1.Sorted = True
        Me.cmb_APP1.TabIndex = 14
        Me.cmb_APP1.Text = My.MySettings.Default.WRK1_ChosenVertical
        '
        'cmb_Proj1
        '
        Me.cmb_Proj1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_Proj1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_Proj1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK1_ChosenProject", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmb_Proj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Proj1.ItemHeight = 13
        Me.cmb_Proj1.Location = New System.Drawing.Point(30, 154)
        Me.cmb_Proj1.MaxDropDownItems = 25
        Me.cmb_Proj1.Name = "cmb_Proj1"
        Me.cmb_Proj1.Size = New System.Drawing.Size(317, 21)
        Me.cmb_Proj1.Sorted = True
        Me.cmb_Proj1.TabIndex = 10
        Me.cmb_Proj1.Text = My.MySettings.Default.WRK1_ChosenProject
        '
        'cmb_User1
        '
        Me.cmb_User1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_User1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_User1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK1_ChosenUser", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmb_User1.DropDownWidth = 250
        Me.cmb_User1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_User1.Location = New System.Drawing.Point(30, 108)
        Me.cmb_User1.Margin = New System.Windows.Forms.Padding(13)
        Me.cmb_User1.MaxDropDownItems = 25
        Me.cmb_User1.Name = "cmb_User1"
        Me.cmb_User1.Size = New System.Drawing.Size(317, 21)
        Me.cmb_User1.Sorted = True
        Me.cmb_User1.TabIndex = 9
        Me.cmb_User1.Text = My.MySettings.Default.WRK1_ChosenUser
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(351, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 20)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = Utilities.GetResourceString("TXT_Browse")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK1_ChosenFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox1.Location = New System.Drawing.Point(30, 224)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(315, 22)
        Me.TextBox1.TabIndex = 18
        Me.TextBox1.Text = My.MySettings.Default.WRK1_ChosenFile
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(8, 201)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(176, 17)
        Me.RadioButton2.TabIndex = 17
        Me.RadioButton2.Text = Utilities.GetResourceString("TXT_LoadFromWorkspaceFile")
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(8, 25)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(197, 17)
        Me.RadioButton1.TabIndex = 16
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = Utilities.GetResourceString("TXT_LoadFromCurrentWorkspace")
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.cmb_APP2)
        Me.GroupBox2.Controls.Add(Me.cmb_Proj2)
        Me.GroupBox2.Controls.Add(Me.cmb_User2)
        Me.GroupBox2.Controls.Add(Me.chkConnect2)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(431, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(416, 257)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = Utilities.GetResourceString("TXT_Workspace2")
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(250, 39)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox4.TabIndex = 26
        Me.CheckBox4.Text = Utilities.GetResourceString("TXT_OOBWorkspace")
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(250, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox3.TabIndex = 25
        Me.CheckBox3.Text = Utilities.GetResourceString("TXT_LocalWorkspace")
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'chkConnect2
        '
        Me.chkConnect2.AutoSize = True
        Me.chkConnect2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkConnect2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConnect2.Location = New System.Drawing.Point(30, 176)
        Me.chkConnect2.Name = "chkConnect2"
        Me.chkConnect2.Size = New System.Drawing.Size(12, 11)
        Me.chkConnect2.TabIndex = 23
        Me.chkConnect2.Text = "CONNECT App"
        Me.chkConnect2.UseVisualStyleBackColor = True
        Me.chkConnect2.Visible = True
        '
        'cmb_APP2
        '
        Me.cmb_APP2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_APP2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_APP2.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK2_ChosenVertical", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmb_APP2.DropDownWidth = 450
        Me.cmb_APP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_APP2.Location = New System.Drawing.Point(31, 63)
        Me.cmb_APP2.MaxDropDownItems = 25
        Me.cmb_APP2.Name = "cmb_APP2"
        Me.cmb_APP2.Size = New System.Drawing.Size(317, 24)
        Me.cmb_APP2.Sorted = True
        Me.cmb_APP2.TabIndex = 14
        Me.cmb_APP2.Text = My.MySettings.Default.WRK2_ChosenVertical
        '
        'cmb_Proj2
        '
        Me.cmb_Proj2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_Proj2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_Proj2.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK2_ChosenProject", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmb_Proj2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Proj2.ItemHeight = 13
        Me.cmb_Proj2.Location = New System.Drawing.Point(31, 154)
        Me.cmb_Proj2.MaxDropDownItems = 25
        Me.cmb_Proj2.Name = "cmb_Proj2"
        Me.cmb_Proj2.Size = New System.Drawing.Size(317, 21)
        Me.cmb_Proj2.Sorted = True
        Me.cmb_Proj2.TabIndex = 10
        Me.cmb_Proj2.Text = My.MySettings.Default.WRK2_ChosenProject
        '
        'cmb_User2
        '
        Me.cmb_User2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_User2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_User2.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK2_ChosenUser", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmb_User2.DropDownWidth = 250
        Me.cmb_User2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_User2.Location = New System.Drawing.Point(31, 108)
        Me.cmb_User2.Margin = New System.Windows.Forms.Padding(13)
        Me.cmb_User2.MaxDropDownItems = 25
        Me.cmb_User2.Name = "cmb_User2"
        Me.cmb_User2.Size = New System.Drawing.Size(317, 21)
        Me.cmb_User2.Sorted = True
        Me.cmb_User2.TabIndex = 9
        Me.cmb_User2.Text = My.MySettings.Default.WRK2_ChosenUser
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(352, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 20)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = Utilities.GetResourceString("TXT_Browse")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WRK2_ChosenFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox2.Location = New System.Drawing.Point(31, 224)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(315, 22)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.Text = My.MySettings.Default.WRK2_ChosenFile
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(6, 201)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(176, 17)
        Me.RadioButton4.TabIndex = 17
        Me.RadioButton4.Text = Utilities.GetResourceString("TXT_LoadFromWorkspaceFile")
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(9, 25)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(197, 17)
        Me.RadioButton3.TabIndex = 16
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = Utilities.GetResourceString("TXT_LoadFromCurrentWorkspace")
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(28, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = Utilities.GetResourceString("TXT_User")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = Utilities.GetResourceString("TXT_Application")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(28, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = Utilities.GetResourceString("TXT_Project")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(780, 267)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(67, 25)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = Utilities.GetResourceString("TXT_Cancel")
        '
        'OK_Button
        '
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(716, 268)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(58, 24)
        Me.OK_Button.TabIndex = 21
        Me.OK_Button.Text = Utilities.GetResourceString("TXT_OK")
        '
        'CompareSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 296)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "GC_Location", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DataBindings.Add(New System.Windows.Forms.Binding("StartPosition", My.MySettings.Default, "GC_StartPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DoubleBuffered = True
        Me.Location = My.MySettings.Default.GC_Location
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CompareSelector"
        Me.ShowIcon = False
        Me.StartPosition = My.MySettings.Default.GC_StartPos
        Me.Text = Utilities.GetResourceString("TXT_SelectWorkspacesToCompare")
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmb_APP1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_Proj1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_User1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents cmb_APP2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb_Proj2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_User2 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkConnect As System.Windows.Forms.CheckBox
    Friend WithEvents chkConnect2 As System.Windows.Forms.CheckBox

End Class
