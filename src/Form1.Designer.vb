<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Form1))
        Timer1 = New Timer(components)
        Label_RecordNo = New Label()
        ImageView = New PictureBox()
        Button_Prev = New Button()
        Button_Next = New Button()
        Button_NewImage = New Button()
        TextBox_Target = New TextBox()
        Label2 = New Label()
        Button_NewShortcut = New Button()
        Label3 = New Label()
        Label_ImageAlt = New Label()
        MenuStrip1 = New MenuStrip()
        FileToolStripMenuItem = New ToolStripMenuItem()
        ExitToolStripMenuItem = New ToolStripMenuItem()
        AToolStripMenuItem = New ToolStripMenuItem()
        OpenSliderToolStripMenuItem = New ToolStripMenuItem()
        ShowEditorToolStripMenuItem = New ToolStripMenuItem()
        DisableWatchdogToolStripMenuItem = New ToolStripMenuItem()
        ToolStripMenuItem1 = New ToolStripMenuItem()
        MinimiseToolStripMenuItem = New ToolStripMenuItem()
        HelpToolStripMenuItem = New ToolStripMenuItem()
        BasicInstructionsToolStripMenuItem = New ToolStripMenuItem()
        Button_RecordDelete = New Button()
        LikeItDonateHereToolStripMenuItem = New ToolStripMenuItem()
        CType(ImageView, ComponentModel.ISupportInitialize).BeginInit()
        MenuStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Timer1
        ' 
        Timer1.Enabled = True
        Timer1.Interval = 500
        ' 
        ' Label_RecordNo
        ' 
        Label_RecordNo.AutoSize = True
        Label_RecordNo.Font = New Font("Verdana", 9F, FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        Label_RecordNo.Location = New Point(11, 90)
        Label_RecordNo.Name = "Label_RecordNo"
        Label_RecordNo.Size = New Size(105, 22)
        Label_RecordNo.TabIndex = 0
        Label_RecordNo.Text = "Record #1"
        ' 
        ' ImageView
        ' 
        ImageView.BorderStyle = BorderStyle.Fixed3D
        ImageView.Location = New Point(174, 208)
        ImageView.Name = "ImageView"
        ImageView.Size = New Size(276, 204)
        ImageView.SizeMode = PictureBoxSizeMode.StretchImage
        ImageView.TabIndex = 1
        ImageView.TabStop = False
        ' 
        ' Button_Prev
        ' 
        Button_Prev.FlatAppearance.MouseDownBackColor = Color.White
        Button_Prev.FlatStyle = FlatStyle.Popup
        Button_Prev.ForeColor = SystemColors.ControlText
        Button_Prev.Location = New Point(18, 367)
        Button_Prev.Name = "Button_Prev"
        Button_Prev.Size = New Size(123, 28)
        Button_Prev.TabIndex = 2
        Button_Prev.Text = "Prev"
        Button_Prev.UseVisualStyleBackColor = True
        ' 
        ' Button_Next
        ' 
        Button_Next.FlatAppearance.MouseDownBackColor = Color.White
        Button_Next.FlatStyle = FlatStyle.Popup
        Button_Next.ForeColor = SystemColors.ControlText
        Button_Next.Location = New Point(493, 367)
        Button_Next.Name = "Button_Next"
        Button_Next.Size = New Size(112, 28)
        Button_Next.TabIndex = 3
        Button_Next.Text = "Next"
        Button_Next.UseVisualStyleBackColor = True
        ' 
        ' Button_NewImage
        ' 
        Button_NewImage.FlatStyle = FlatStyle.Popup
        Button_NewImage.Location = New Point(472, 208)
        Button_NewImage.Name = "Button_NewImage"
        Button_NewImage.Size = New Size(133, 30)
        Button_NewImage.TabIndex = 4
        Button_NewImage.Text = "Add/Replace"
        Button_NewImage.UseVisualStyleBackColor = True
        ' 
        ' TextBox_Target
        ' 
        TextBox_Target.Location = New Point(12, 161)
        TextBox_Target.Name = "TextBox_Target"
        TextBox_Target.ReadOnly = True
        TextBox_Target.Size = New Size(593, 29)
        TextBox_Target.TabIndex = 5
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Verdana", 8F, FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(18, 137)
        Label2.Name = "Label2"
        Label2.Size = New Size(83, 18)
        Label2.TabIndex = 6
        Label2.Text = "Shortcut "
        ' 
        ' Button_NewShortcut
        ' 
        Button_NewShortcut.FlatStyle = FlatStyle.Popup
        Button_NewShortcut.Location = New Point(472, 126)
        Button_NewShortcut.Name = "Button_NewShortcut"
        Button_NewShortcut.Size = New Size(133, 29)
        Button_NewShortcut.TabIndex = 7
        Button_NewShortcut.Text = "Add/Replace"
        Button_NewShortcut.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Verdana", 8F, FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(55, 208)
        Label3.Name = "Label3"
        Label3.Size = New Size(113, 18)
        Label3.TabIndex = 8
        Label3.Text = "Image (jpg )"
        ' 
        ' Label_ImageAlt
        ' 
        Label_ImageAlt.AutoSize = True
        Label_ImageAlt.Location = New Point(275, 290)
        Label_ImageAlt.Name = "Label_ImageAlt"
        Label_ImageAlt.Size = New Size(99, 22)
        Label_ImageAlt.TabIndex = 9
        Label_ImageAlt.Text = "No Image"
        ' 
        ' MenuStrip1
        ' 
        MenuStrip1.ImageScalingSize = New Size(24, 24)
        MenuStrip1.Items.AddRange(New ToolStripItem() {FileToolStripMenuItem, AToolStripMenuItem, ToolStripMenuItem1, HelpToolStripMenuItem})
        MenuStrip1.Location = New Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Padding = New Padding(7, 2, 0, 2)
        MenuStrip1.Size = New Size(618, 33)
        MenuStrip1.TabIndex = 12
        MenuStrip1.Text = "MenuStrip1"
        ' 
        ' FileToolStripMenuItem
        ' 
        FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {ExitToolStripMenuItem})
        FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        FileToolStripMenuItem.Size = New Size(54, 29)
        FileToolStripMenuItem.Text = "File"
        ' 
        ' ExitToolStripMenuItem
        ' 
        ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        ExitToolStripMenuItem.Size = New Size(141, 34)
        ExitToolStripMenuItem.Text = "Exit"
        ' 
        ' AToolStripMenuItem
        ' 
        AToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {OpenSliderToolStripMenuItem, ShowEditorToolStripMenuItem, DisableWatchdogToolStripMenuItem})
        AToolStripMenuItem.Name = "AToolStripMenuItem"
        AToolStripMenuItem.Size = New Size(79, 29)
        AToolStripMenuItem.Text = "Action"
        ' 
        ' OpenSliderToolStripMenuItem
        ' 
        OpenSliderToolStripMenuItem.Name = "OpenSliderToolStripMenuItem"
        OpenSliderToolStripMenuItem.Size = New Size(259, 34)
        OpenSliderToolStripMenuItem.Text = "Relaunch Slider"
        ' 
        ' ShowEditorToolStripMenuItem
        ' 
        ShowEditorToolStripMenuItem.Name = "ShowEditorToolStripMenuItem"
        ShowEditorToolStripMenuItem.Size = New Size(259, 34)
        ShowEditorToolStripMenuItem.Text = "Show Editor"
        ' 
        ' DisableWatchdogToolStripMenuItem
        ' 
        DisableWatchdogToolStripMenuItem.Name = "DisableWatchdogToolStripMenuItem"
        DisableWatchdogToolStripMenuItem.Size = New Size(259, 34)
        DisableWatchdogToolStripMenuItem.Text = "Disable Watchdog"
        ' 
        ' ToolStripMenuItem1
        ' 
        ToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {MinimiseToolStripMenuItem})
        ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        ToolStripMenuItem1.Size = New Size(94, 29)
        ToolStripMenuItem1.Text = "Window"
        ' 
        ' MinimiseToolStripMenuItem
        ' 
        MinimiseToolStripMenuItem.Name = "MinimiseToolStripMenuItem"
        MinimiseToolStripMenuItem.Size = New Size(185, 34)
        MinimiseToolStripMenuItem.Text = "Minimize"
        ' 
        ' HelpToolStripMenuItem
        ' 
        HelpToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {BasicInstructionsToolStripMenuItem, LikeItDonateHereToolStripMenuItem})
        HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        HelpToolStripMenuItem.Size = New Size(65, 29)
        HelpToolStripMenuItem.Text = "Help"
        ' 
        ' BasicInstructionsToolStripMenuItem
        ' 
        BasicInstructionsToolStripMenuItem.Name = "BasicInstructionsToolStripMenuItem"
        BasicInstructionsToolStripMenuItem.Size = New Size(272, 34)
        BasicInstructionsToolStripMenuItem.Text = "Basic Instructions"
        ' 
        ' Button_RecordDelete
        ' 
        Button_RecordDelete.FlatStyle = FlatStyle.Popup
        Button_RecordDelete.Location = New Point(135, 90)
        Button_RecordDelete.Name = "Button_RecordDelete"
        Button_RecordDelete.Size = New Size(116, 30)
        Button_RecordDelete.TabIndex = 13
        Button_RecordDelete.Text = "Delete"
        Button_RecordDelete.UseVisualStyleBackColor = True
        ' 
        ' LikeItDonateHereToolStripMenuItem
        ' 
        LikeItDonateHereToolStripMenuItem.Name = "LikeItDonateHereToolStripMenuItem"
        LikeItDonateHereToolStripMenuItem.Size = New Size(272, 34)
        LikeItDonateHereToolStripMenuItem.Text = "Like it? Donate Here"
        ' 
        ' Form1
        ' 
        AutoScaleMode = AutoScaleMode.None
        BackColor = Color.WhiteSmoke
        ClientSize = New Size(618, 424)
        Controls.Add(Button_RecordDelete)
        Controls.Add(Label_ImageAlt)
        Controls.Add(Label3)
        Controls.Add(Button_NewShortcut)
        Controls.Add(Label2)
        Controls.Add(TextBox_Target)
        Controls.Add(Button_NewImage)
        Controls.Add(Button_Next)
        Controls.Add(Button_Prev)
        Controls.Add(ImageView)
        Controls.Add(Label_RecordNo)
        Controls.Add(MenuStrip1)
        Font = New Font("Verdana", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MainMenuStrip = MenuStrip1
        MaximizeBox = False
        MinimizeBox = False
        Name = "Form1"
        Text = "QuataNia SliderPlus V1.0 Control"
        CType(ImageView, ComponentModel.ISupportInitialize).EndInit()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label_RecordNo As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ImageView As PictureBox
    Friend WithEvents Button_Prev As Button
    Friend WithEvents Button_Next As Button
    Friend WithEvents Button_NewImage As Button
    Friend WithEvents TextBox_Target As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button_NewShortcut As Button
    Friend WithEvents Label_ImageAlt As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenSliderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowEditorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BasicInstructionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DisableWatchdogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MinimiseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_RecordDelete As Button
    Friend WithEvents LikeItDonateHereToolStripMenuItem As ToolStripMenuItem

End Class
