<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserProjectSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserProjectSelector))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelConnect = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkLocal = New System.Windows.Forms.CheckBox()
        Me.chkConnect = New System.Windows.Forms.CheckBox()
        Me.chkOOB = New System.Windows.Forms.CheckBox()
        Me.cmbApplication = New System.Windows.Forms.ComboBox()
        Me.cmbProject = New System.Windows.Forms.ComboBox()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.OpenAppMgrToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnOK.Location = New System.Drawing.Point(218, 206)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(66, 29)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = Utilities.GetResourceString("TXT_Process")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(320, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "User:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(320, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Project:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(320, 19)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Application:"
        '
        'LabelConnect
        '
        Me.LabelConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConnect.Location = New System.Drawing.Point(6, 210)
        Me.LabelConnect.Name = "LabelConnect"
        Me.LabelConnect.Size = New System.Drawing.Size(320, 19)
        Me.LabelConnect.TabIndex = 7
        Me.LabelConnect.Text = "V8i App"
        Me.LabelConnect.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnCancel.Location = New System.Drawing.Point(290, 206)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 29)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = Utilities.GetResourceString("TXT_Cancel")
        '
        'chkLocal
        '
        Me.chkLocal.AutoSize = True
        Me.chkLocal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkLocal.Location = New System.Drawing.Point(6, 191)
        Me.chkLocal.Name = "chkLocal"
        Me.chkLocal.Size = New System.Drawing.Size(12, 11)
        Me.chkLocal.TabIndex = 9
        Me.chkLocal.Text = Utilities.GetResourceString("TXT_LocalWorkspace")
        Me.chkLocal.UseVisualStyleBackColor = True
        Me.chkLocal.Visible = False
        '
        'chkOOB
        '
        Me.chkOOB.AutoSize = True
        Me.chkOOB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOOB.Location = New System.Drawing.Point(6, 210)
        Me.chkOOB.Name = "chkOOB"
        Me.chkOOB.Size = New System.Drawing.Size(12, 11)
        Me.chkOOB.TabIndex = 10
        Me.chkOOB.Text = Utilities.GetResourceString("TXT_OOBWorkspace")
        Me.chkOOB.UseVisualStyleBackColor = True
        Me.chkOOB.Visible = False
        '
        'chkConnect
        '
        Me.chkConnect.AutoSize = True
        Me.chkConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkConnect.Location = New System.Drawing.Point(0, 0)
        Me.chkConnect.Name = "chkConnect"
        Me.chkConnect.Size = New System.Drawing.Size(12, 11)
        Me.chkConnect.TabIndex = 13
        Me.chkConnect.Text = "CONNECT App"
        Me.chkConnect.UseVisualStyleBackColor = True
        Me.chkConnect.Visible = False
        '
        'cmbApplication
        '
        Me.cmbApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbApplication.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbApplication.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbApplication.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ChosenVertical", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbApplication.DropDownWidth = 450
        Me.cmbApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbApplication.Location = New System.Drawing.Point(6, 73)
        Me.cmbApplication.MaxDropDownItems = 25
        Me.cmbApplication.Name = "cmbApplication"
        Me.cmbApplication.Size = New System.Drawing.Size(351, 24)
        Me.cmbApplication.Sorted = True
        Me.cmbApplication.TabIndex = 6
        Me.cmbApplication.Text = My.MySettings.Default.ChosenVertical
        '
        'cmbProject
        '
        Me.cmbProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProject.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbProject.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProject.Location = New System.Drawing.Point(6, 164)
        Me.cmbProject.MaxDropDownItems = 25
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(351, 24)
        Me.cmbProject.Sorted = False
        Me.cmbProject.TabIndex = 2
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbUser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUser.DropDownWidth = 250
        Me.cmbUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUser.Location = New System.Drawing.Point(6, 118)
        Me.cmbUser.Margin = New System.Windows.Forms.Padding(13)
        Me.cmbUser.MaxDropDownItems = 25
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(351, 24)
        Me.cmbUser.Sorted = True
        Me.cmbUser.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenAppMgrToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(360, 25)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'OpenAppMgrToolStripButton
        '
        Me.OpenAppMgrToolStripButton.Image = CType(resources.GetObject("OpenAppMgrToolStripButton.Image"), System.Drawing.Image)
        Me.OpenAppMgrToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenAppMgrToolStripButton.Name = "OpenAppMgrToolStripButton"
        Me.OpenAppMgrToolStripButton.Size = New System.Drawing.Size(170, 22)
        Me.OpenAppMgrToolStripButton.Text = Utilities.GetResourceString("TXT_OpenApplicationManager")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = Utilities.GetResourceString("TXT_SelectApplicationUserAndProject")
        Me.Label4.Visible = False
        '
        'UserProjectSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 240)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkOOB)
        Me.Controls.Add(Me.chkLocal)
        Me.Controls.Add(Me.chkConnect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmbApplication)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbProject)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LabelConnect)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(15, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserProjectSelector"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Utilities.GetResourceString("TXT_ProcessConfiguration")
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbApplication As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelConnect As Windows.Forms.Label
    Friend WithEvents btnCancel As Windows.Forms.Button
    Friend WithEvents chkLocal As Windows.Forms.CheckBox
    Friend WithEvents chkOOB As Windows.Forms.CheckBox
    Friend WithEvents chkConnect As Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As Windows.Forms.ToolStrip
    Friend WithEvents OpenAppMgrToolStripButton As Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As Windows.Forms.Label
End Class
