<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdCheck = New System.Windows.Forms.Button()
        Me.rtfDefaultHexFile = New System.Windows.Forms.RichTextBox()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboVoiceKey = New System.Windows.Forms.ComboBox()
        Me.cboButton8 = New System.Windows.Forms.ComboBox()
        Me.cboButton7 = New System.Windows.Forms.ComboBox()
        Me.cboButton6 = New System.Windows.Forms.ComboBox()
        Me.cboButton5 = New System.Windows.Forms.ComboBox()
        Me.cboButton4 = New System.Windows.Forms.ComboBox()
        Me.cboButton3 = New System.Windows.Forms.ComboBox()
        Me.cboButton2 = New System.Windows.Forms.ComboBox()
        Me.cboButton1 = New System.Windows.Forms.ComboBox()
        Me.rtfLeft = New System.Windows.Forms.RichTextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtChecksum = New System.Windows.Forms.TextBox()
        Me.cmdChecksum = New System.Windows.Forms.Button()
        Me.cmdDebug = New System.Windows.Forms.Button()
        Me.txtButton1 = New System.Windows.Forms.TextBox()
        Me.lblChecksum = New System.Windows.Forms.Label()
        Me.rtfRight = New System.Windows.Forms.RichTextBox()
        Me.txtButton2 = New System.Windows.Forms.TextBox()
        Me.txtButton3 = New System.Windows.Forms.TextBox()
        Me.txtButton4 = New System.Windows.Forms.TextBox()
        Me.txtButton5 = New System.Windows.Forms.TextBox()
        Me.txtButton6 = New System.Windows.Forms.TextBox()
        Me.txtButton7 = New System.Windows.Forms.TextBox()
        Me.txtButton8 = New System.Windows.Forms.TextBox()
        Me.txtVoiceKey = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grpDebugging = New System.Windows.Forms.GroupBox()
        Me.cmdRunCheck = New System.Windows.Forms.Button()
        Me.txtModelVersion = New System.Windows.Forms.TextBox()
        Me.rtfNewHexFile = New System.Windows.Forms.RichTextBox()
        Me.cmdLoadExportedHex = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCheckFirmware = New System.Windows.Forms.Label()
        Me.lblCheckingStatus = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblIdentify = New System.Windows.Forms.Label()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.cmdDontKnow = New System.Windows.Forms.Button()
        Me.cmdNo = New System.Windows.Forms.Button()
        Me.cmdYes = New System.Windows.Forms.Button()
        Me.grpInstructions = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.grpMapButtons = New System.Windows.Forms.GroupBox()
        Me.lblNoKeystrokes = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdUpdateResponseDevice = New System.Windows.Forms.Button()
        Me.cmdTempFocus = New System.Windows.Forms.Button()
        Me.cmdFlashDefault = New System.Windows.Forms.Button()
        Me.grpDebugging.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInstructions.SuspendLayout()
        Me.grpMapButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCheck
        '
        Me.cmdCheck.Enabled = False
        Me.cmdCheck.Location = New System.Drawing.Point(327, 178)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(57, 21)
        Me.cmdCheck.TabIndex = 41
        Me.cmdCheck.Text = "Check"
        Me.cmdCheck.UseVisualStyleBackColor = True
        Me.cmdCheck.Visible = False
        '
        'rtfDefaultHexFile
        '
        Me.rtfDefaultHexFile.Enabled = False
        Me.rtfDefaultHexFile.Location = New System.Drawing.Point(12, 45)
        Me.rtfDefaultHexFile.Name = "rtfDefaultHexFile"
        Me.rtfDefaultHexFile.Size = New System.Drawing.Size(165, 127)
        Me.rtfDefaultHexFile.TabIndex = 40
        Me.rtfDefaultHexFile.Text = ""
        Me.rtfDefaultHexFile.Visible = False
        '
        'cmdLoad
        '
        Me.cmdLoad.Enabled = False
        Me.cmdLoad.Location = New System.Drawing.Point(12, 176)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(165, 23)
        Me.cmdLoad.TabIndex = 39
        Me.cmdLoad.Text = "Load Current Mappings"
        Me.cmdLoad.UseVisualStyleBackColor = True
        Me.cmdLoad.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(27, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Voice Key:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(259, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Button 8:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(259, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Button 6:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(259, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Button 5:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(259, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Button 7:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Button 4:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Button 3:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Button 2:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Button 1:"
        '
        'cboVoiceKey
        '
        Me.cboVoiceKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVoiceKey.Enabled = False
        Me.cboVoiceKey.FormattingEnabled = True
        Me.cboVoiceKey.Location = New System.Drawing.Point(93, 145)
        Me.cboVoiceKey.Name = "cboVoiceKey"
        Me.cboVoiceKey.Size = New System.Drawing.Size(121, 21)
        Me.cboVoiceKey.TabIndex = 29
        '
        'cboButton8
        '
        Me.cboButton8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton8.Enabled = False
        Me.cboButton8.FormattingEnabled = True
        Me.cboButton8.Location = New System.Drawing.Point(325, 120)
        Me.cboButton8.Name = "cboButton8"
        Me.cboButton8.Size = New System.Drawing.Size(121, 21)
        Me.cboButton8.TabIndex = 28
        '
        'cboButton7
        '
        Me.cboButton7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton7.Enabled = False
        Me.cboButton7.FormattingEnabled = True
        Me.cboButton7.Location = New System.Drawing.Point(325, 93)
        Me.cboButton7.Name = "cboButton7"
        Me.cboButton7.Size = New System.Drawing.Size(121, 21)
        Me.cboButton7.TabIndex = 27
        '
        'cboButton6
        '
        Me.cboButton6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton6.Enabled = False
        Me.cboButton6.FormattingEnabled = True
        Me.cboButton6.Location = New System.Drawing.Point(325, 66)
        Me.cboButton6.Name = "cboButton6"
        Me.cboButton6.Size = New System.Drawing.Size(121, 21)
        Me.cboButton6.TabIndex = 26
        '
        'cboButton5
        '
        Me.cboButton5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton5.Enabled = False
        Me.cboButton5.FormattingEnabled = True
        Me.cboButton5.Location = New System.Drawing.Point(325, 39)
        Me.cboButton5.Name = "cboButton5"
        Me.cboButton5.Size = New System.Drawing.Size(121, 21)
        Me.cboButton5.TabIndex = 25
        '
        'cboButton4
        '
        Me.cboButton4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton4.Enabled = False
        Me.cboButton4.FormattingEnabled = True
        Me.cboButton4.Location = New System.Drawing.Point(93, 118)
        Me.cboButton4.Name = "cboButton4"
        Me.cboButton4.Size = New System.Drawing.Size(121, 21)
        Me.cboButton4.TabIndex = 24
        '
        'cboButton3
        '
        Me.cboButton3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton3.Enabled = False
        Me.cboButton3.FormattingEnabled = True
        Me.cboButton3.Location = New System.Drawing.Point(93, 91)
        Me.cboButton3.Name = "cboButton3"
        Me.cboButton3.Size = New System.Drawing.Size(121, 21)
        Me.cboButton3.TabIndex = 23
        '
        'cboButton2
        '
        Me.cboButton2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton2.Enabled = False
        Me.cboButton2.FormattingEnabled = True
        Me.cboButton2.Location = New System.Drawing.Point(93, 64)
        Me.cboButton2.Name = "cboButton2"
        Me.cboButton2.Size = New System.Drawing.Size(121, 21)
        Me.cboButton2.TabIndex = 22
        '
        'cboButton1
        '
        Me.cboButton1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboButton1.Enabled = False
        Me.cboButton1.FormattingEnabled = True
        Me.cboButton1.Location = New System.Drawing.Point(93, 37)
        Me.cboButton1.Name = "cboButton1"
        Me.cboButton1.Size = New System.Drawing.Size(121, 21)
        Me.cboButton1.TabIndex = 21
        '
        'rtfLeft
        '
        Me.rtfLeft.Enabled = False
        Me.rtfLeft.Location = New System.Drawing.Point(183, 45)
        Me.rtfLeft.Name = "rtfLeft"
        Me.rtfLeft.Size = New System.Drawing.Size(165, 128)
        Me.rtfLeft.TabIndex = 42
        Me.rtfLeft.Text = ""
        Me.rtfLeft.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(12, 205)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(165, 23)
        Me.cmdSave.TabIndex = 43
        Me.cmdSave.Text = "Save New Mappings"
        Me.cmdSave.UseVisualStyleBackColor = True
        Me.cmdSave.Visible = False
        '
        'txtChecksum
        '
        Me.txtChecksum.Enabled = False
        Me.txtChecksum.Location = New System.Drawing.Point(12, 17)
        Me.txtChecksum.Name = "txtChecksum"
        Me.txtChecksum.Size = New System.Drawing.Size(289, 20)
        Me.txtChecksum.TabIndex = 44
        Me.txtChecksum.Visible = False
        '
        'cmdChecksum
        '
        Me.cmdChecksum.Enabled = False
        Me.cmdChecksum.Location = New System.Drawing.Point(183, 176)
        Me.cmdChecksum.Name = "cmdChecksum"
        Me.cmdChecksum.Size = New System.Drawing.Size(75, 23)
        Me.cmdChecksum.TabIndex = 45
        Me.cmdChecksum.Text = "Checksum"
        Me.cmdChecksum.UseVisualStyleBackColor = True
        Me.cmdChecksum.Visible = False
        '
        'cmdDebug
        '
        Me.cmdDebug.Enabled = False
        Me.cmdDebug.Location = New System.Drawing.Point(264, 178)
        Me.cmdDebug.Name = "cmdDebug"
        Me.cmdDebug.Size = New System.Drawing.Size(57, 21)
        Me.cmdDebug.TabIndex = 46
        Me.cmdDebug.Text = "Debug"
        Me.cmdDebug.UseVisualStyleBackColor = True
        Me.cmdDebug.Visible = False
        '
        'txtButton1
        '
        Me.txtButton1.Enabled = False
        Me.txtButton1.Location = New System.Drawing.Point(794, 45)
        Me.txtButton1.Name = "txtButton1"
        Me.txtButton1.Size = New System.Drawing.Size(51, 20)
        Me.txtButton1.TabIndex = 47
        Me.txtButton1.Text = "2C"
        Me.txtButton1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton1.Visible = False
        '
        'lblChecksum
        '
        Me.lblChecksum.AutoSize = True
        Me.lblChecksum.Enabled = False
        Me.lblChecksum.Location = New System.Drawing.Point(318, 20)
        Me.lblChecksum.Name = "lblChecksum"
        Me.lblChecksum.Size = New System.Drawing.Size(10, 13)
        Me.lblChecksum.TabIndex = 48
        Me.lblChecksum.Text = "-"
        Me.lblChecksum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChecksum.Visible = False
        '
        'rtfRight
        '
        Me.rtfRight.Enabled = False
        Me.rtfRight.Location = New System.Drawing.Point(354, 44)
        Me.rtfRight.Name = "rtfRight"
        Me.rtfRight.Size = New System.Drawing.Size(165, 128)
        Me.rtfRight.TabIndex = 49
        Me.rtfRight.Text = ""
        Me.rtfRight.Visible = False
        '
        'txtButton2
        '
        Me.txtButton2.Enabled = False
        Me.txtButton2.Location = New System.Drawing.Point(794, 74)
        Me.txtButton2.Name = "txtButton2"
        Me.txtButton2.Size = New System.Drawing.Size(51, 20)
        Me.txtButton2.TabIndex = 50
        Me.txtButton2.Text = "2C"
        Me.txtButton2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton2.Visible = False
        '
        'txtButton3
        '
        Me.txtButton3.Enabled = False
        Me.txtButton3.Location = New System.Drawing.Point(794, 101)
        Me.txtButton3.Name = "txtButton3"
        Me.txtButton3.Size = New System.Drawing.Size(51, 20)
        Me.txtButton3.TabIndex = 51
        Me.txtButton3.Text = "2C"
        Me.txtButton3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton3.Visible = False
        '
        'txtButton4
        '
        Me.txtButton4.Enabled = False
        Me.txtButton4.Location = New System.Drawing.Point(794, 128)
        Me.txtButton4.Name = "txtButton4"
        Me.txtButton4.Size = New System.Drawing.Size(51, 20)
        Me.txtButton4.TabIndex = 52
        Me.txtButton4.Text = "2C"
        Me.txtButton4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton4.Visible = False
        '
        'txtButton5
        '
        Me.txtButton5.Enabled = False
        Me.txtButton5.Location = New System.Drawing.Point(861, 45)
        Me.txtButton5.Name = "txtButton5"
        Me.txtButton5.Size = New System.Drawing.Size(51, 20)
        Me.txtButton5.TabIndex = 53
        Me.txtButton5.Text = "2C"
        Me.txtButton5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton5.Visible = False
        '
        'txtButton6
        '
        Me.txtButton6.Enabled = False
        Me.txtButton6.Location = New System.Drawing.Point(861, 72)
        Me.txtButton6.Name = "txtButton6"
        Me.txtButton6.Size = New System.Drawing.Size(51, 20)
        Me.txtButton6.TabIndex = 54
        Me.txtButton6.Text = "2C"
        Me.txtButton6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton6.Visible = False
        '
        'txtButton7
        '
        Me.txtButton7.Enabled = False
        Me.txtButton7.Location = New System.Drawing.Point(861, 99)
        Me.txtButton7.Name = "txtButton7"
        Me.txtButton7.Size = New System.Drawing.Size(51, 20)
        Me.txtButton7.TabIndex = 55
        Me.txtButton7.Text = "2C"
        Me.txtButton7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton7.Visible = False
        '
        'txtButton8
        '
        Me.txtButton8.Enabled = False
        Me.txtButton8.Location = New System.Drawing.Point(861, 126)
        Me.txtButton8.Name = "txtButton8"
        Me.txtButton8.Size = New System.Drawing.Size(51, 20)
        Me.txtButton8.TabIndex = 56
        Me.txtButton8.Text = "2C"
        Me.txtButton8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButton8.Visible = False
        '
        'txtVoiceKey
        '
        Me.txtVoiceKey.Enabled = False
        Me.txtVoiceKey.Location = New System.Drawing.Point(861, 177)
        Me.txtVoiceKey.Name = "txtVoiceKey"
        Me.txtVoiceKey.Size = New System.Drawing.Size(51, 20)
        Me.txtVoiceKey.TabIndex = 57
        Me.txtVoiceKey.Text = "2C"
        Me.txtVoiceKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVoiceKey.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(90, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "Keystroke*"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(791, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "USB Hex"
        Me.Label11.Visible = False
        '
        'grpDebugging
        '
        Me.grpDebugging.Controls.Add(Me.cmdRunCheck)
        Me.grpDebugging.Controls.Add(Me.txtModelVersion)
        Me.grpDebugging.Controls.Add(Me.rtfNewHexFile)
        Me.grpDebugging.Controls.Add(Me.cmdLoadExportedHex)
        Me.grpDebugging.Controls.Add(Me.rtfLeft)
        Me.grpDebugging.Controls.Add(Me.cmdLoad)
        Me.grpDebugging.Controls.Add(Me.rtfDefaultHexFile)
        Me.grpDebugging.Controls.Add(Me.cmdCheck)
        Me.grpDebugging.Controls.Add(Me.txtChecksum)
        Me.grpDebugging.Controls.Add(Me.Label11)
        Me.grpDebugging.Controls.Add(Me.cmdChecksum)
        Me.grpDebugging.Controls.Add(Me.txtVoiceKey)
        Me.grpDebugging.Controls.Add(Me.cmdDebug)
        Me.grpDebugging.Controls.Add(Me.txtButton8)
        Me.grpDebugging.Controls.Add(Me.lblChecksum)
        Me.grpDebugging.Controls.Add(Me.txtButton7)
        Me.grpDebugging.Controls.Add(Me.rtfRight)
        Me.grpDebugging.Controls.Add(Me.txtButton6)
        Me.grpDebugging.Controls.Add(Me.cmdSave)
        Me.grpDebugging.Controls.Add(Me.txtButton5)
        Me.grpDebugging.Controls.Add(Me.txtButton1)
        Me.grpDebugging.Controls.Add(Me.txtButton4)
        Me.grpDebugging.Controls.Add(Me.txtButton2)
        Me.grpDebugging.Controls.Add(Me.txtButton3)
        Me.grpDebugging.Enabled = False
        Me.grpDebugging.Location = New System.Drawing.Point(202, 552)
        Me.grpDebugging.Name = "grpDebugging"
        Me.grpDebugging.Size = New System.Drawing.Size(949, 234)
        Me.grpDebugging.TabIndex = 60
        Me.grpDebugging.TabStop = False
        Me.grpDebugging.Text = "Debugging"
        Me.grpDebugging.Visible = False
        '
        'cmdRunCheck
        '
        Me.cmdRunCheck.Enabled = False
        Me.cmdRunCheck.Location = New System.Drawing.Point(403, 178)
        Me.cmdRunCheck.Name = "cmdRunCheck"
        Me.cmdRunCheck.Size = New System.Drawing.Size(175, 23)
        Me.cmdRunCheck.TabIndex = 65
        Me.cmdRunCheck.Text = "Decompress EXE resource file"
        Me.cmdRunCheck.UseVisualStyleBackColor = True
        Me.cmdRunCheck.Visible = False
        '
        'txtModelVersion
        '
        Me.txtModelVersion.Enabled = False
        Me.txtModelVersion.Location = New System.Drawing.Point(525, 19)
        Me.txtModelVersion.Name = "txtModelVersion"
        Me.txtModelVersion.Size = New System.Drawing.Size(253, 20)
        Me.txtModelVersion.TabIndex = 62
        Me.txtModelVersion.Visible = False
        '
        'rtfNewHexFile
        '
        Me.rtfNewHexFile.Enabled = False
        Me.rtfNewHexFile.Location = New System.Drawing.Point(525, 45)
        Me.rtfNewHexFile.Name = "rtfNewHexFile"
        Me.rtfNewHexFile.Size = New System.Drawing.Size(253, 128)
        Me.rtfNewHexFile.TabIndex = 61
        Me.rtfNewHexFile.Text = ""
        Me.rtfNewHexFile.Visible = False
        '
        'cmdLoadExportedHex
        '
        Me.cmdLoadExportedHex.Enabled = False
        Me.cmdLoadExportedHex.Location = New System.Drawing.Point(616, 178)
        Me.cmdLoadExportedHex.Name = "cmdLoadExportedHex"
        Me.cmdLoadExportedHex.Size = New System.Drawing.Size(162, 23)
        Me.cmdLoadExportedHex.TabIndex = 60
        Me.cmdLoadExportedHex.Text = "Load Exported Hex"
        Me.cmdLoadExportedHex.UseVisualStyleBackColor = True
        Me.cmdLoadExportedHex.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCheckFirmware)
        Me.GroupBox1.Controls.Add(Me.lblCheckingStatus)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lblIdentify)
        Me.GroupBox1.Controls.Add(Me.lblQuestion)
        Me.GroupBox1.Controls.Add(Me.cmdDontKnow)
        Me.GroupBox1.Controls.Add(Me.cmdNo)
        Me.GroupBox1.Controls.Add(Me.cmdYes)
        Me.GroupBox1.Location = New System.Drawing.Point(497, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(485, 282)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Identify your response device"
        '
        'lblCheckFirmware
        '
        Me.lblCheckFirmware.AutoSize = True
        Me.lblCheckFirmware.Location = New System.Drawing.Point(6, 35)
        Me.lblCheckFirmware.Name = "lblCheckFirmware"
        Me.lblCheckFirmware.Size = New System.Drawing.Size(84, 13)
        Me.lblCheckFirmware.TabIndex = 67
        Me.lblCheckFirmware.Text = "Model detected:"
        '
        'lblCheckingStatus
        '
        Me.lblCheckingStatus.AutoSize = True
        Me.lblCheckingStatus.Location = New System.Drawing.Point(88, 35)
        Me.lblCheckingStatus.Name = "lblCheckingStatus"
        Me.lblCheckingStatus.Size = New System.Drawing.Size(27, 13)
        Me.lblCheckingStatus.TabIndex = 66
        Me.lblCheckingStatus.Text = "N/A"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 55)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(466, 192)
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'lblIdentify
        '
        Me.lblIdentify.AutoSize = True
        Me.lblIdentify.Location = New System.Drawing.Point(6, 18)
        Me.lblIdentify.Name = "lblIdentify"
        Me.lblIdentify.Size = New System.Drawing.Size(450, 13)
        Me.lblIdentify.TabIndex = 63
        Me.lblIdentify.Text = "Target model: JALROTEC 4 - 8 button USB Response Pad with VK + 8x TTL Out [URPVK / 000" & _
    "02]"
        '
        'lblQuestion
        '
        Me.lblQuestion.AutoSize = True
        Me.lblQuestion.Location = New System.Drawing.Point(90, 251)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(144, 13)
        Me.lblQuestion.TabIndex = 62
        Me.lblQuestion.Text = "Is this your response device?"
        '
        'cmdDontKnow
        '
        Me.cmdDontKnow.Location = New System.Drawing.Point(402, 251)
        Me.cmdDontKnow.Name = "cmdDontKnow"
        Me.cmdDontKnow.Size = New System.Drawing.Size(75, 23)
        Me.cmdDontKnow.TabIndex = 2
        Me.cmdDontKnow.Text = "Don't know"
        Me.cmdDontKnow.UseVisualStyleBackColor = True
        '
        'cmdNo
        '
        Me.cmdNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdNo.Location = New System.Drawing.Point(321, 251)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(75, 23)
        Me.cmdNo.TabIndex = 0
        Me.cmdNo.Text = "No"
        Me.cmdNo.UseVisualStyleBackColor = True
        '
        'cmdYes
        '
        Me.cmdYes.Location = New System.Drawing.Point(240, 251)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(75, 23)
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Yes"
        Me.cmdYes.UseVisualStyleBackColor = True
        '
        'grpInstructions
        '
        Me.grpInstructions.Controls.Add(Me.TextBox1)
        Me.grpInstructions.Location = New System.Drawing.Point(6, 6)
        Me.grpInstructions.Name = "grpInstructions"
        Me.grpInstructions.Size = New System.Drawing.Size(485, 530)
        Me.grpInstructions.TabIndex = 62
        Me.grpInstructions.TabStop = False
        Me.grpInstructions.Text = "Instructions"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 19)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(473, 505)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'grpMapButtons
        '
        Me.grpMapButtons.Controls.Add(Me.lblNoKeystrokes)
        Me.grpMapButtons.Controls.Add(Me.Label12)
        Me.grpMapButtons.Controls.Add(Me.cboButton1)
        Me.grpMapButtons.Controls.Add(Me.cboButton2)
        Me.grpMapButtons.Controls.Add(Me.cboButton3)
        Me.grpMapButtons.Controls.Add(Me.cboButton4)
        Me.grpMapButtons.Controls.Add(Me.cboButton5)
        Me.grpMapButtons.Controls.Add(Me.Label10)
        Me.grpMapButtons.Controls.Add(Me.cboButton6)
        Me.grpMapButtons.Controls.Add(Me.cboButton7)
        Me.grpMapButtons.Controls.Add(Me.cboButton8)
        Me.grpMapButtons.Controls.Add(Me.cboVoiceKey)
        Me.grpMapButtons.Controls.Add(Me.Label1)
        Me.grpMapButtons.Controls.Add(Me.Label2)
        Me.grpMapButtons.Controls.Add(Me.Label3)
        Me.grpMapButtons.Controls.Add(Me.Label4)
        Me.grpMapButtons.Controls.Add(Me.Label7)
        Me.grpMapButtons.Controls.Add(Me.Label5)
        Me.grpMapButtons.Controls.Add(Me.Label9)
        Me.grpMapButtons.Controls.Add(Me.Label6)
        Me.grpMapButtons.Controls.Add(Me.Label8)
        Me.grpMapButtons.Location = New System.Drawing.Point(497, 294)
        Me.grpMapButtons.Name = "grpMapButtons"
        Me.grpMapButtons.Size = New System.Drawing.Size(486, 213)
        Me.grpMapButtons.TabIndex = 63
        Me.grpMapButtons.TabStop = False
        Me.grpMapButtons.Text = "Configuration options"
        '
        'lblNoKeystrokes
        '
        Me.lblNoKeystrokes.Location = New System.Drawing.Point(124, 178)
        Me.lblNoKeystrokes.Name = "lblNoKeystrokes"
        Me.lblNoKeystrokes.Size = New System.Drawing.Size(359, 30)
        Me.lblNoKeystrokes.TabIndex = 60
        Me.lblNoKeystrokes.Text = "*If no keystroke is selected by default that button will produce a Space Bar keys" & _
    "troke. If you do not have 8 buttons leave other entries blank."
        Me.lblNoKeystrokes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(322, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "Keystroke*"
        '
        'cmdUpdateResponseDevice
        '
        Me.cmdUpdateResponseDevice.Enabled = False
        Me.cmdUpdateResponseDevice.Location = New System.Drawing.Point(780, 513)
        Me.cmdUpdateResponseDevice.Name = "cmdUpdateResponseDevice"
        Me.cmdUpdateResponseDevice.Size = New System.Drawing.Size(203, 23)
        Me.cmdUpdateResponseDevice.TabIndex = 64
        Me.cmdUpdateResponseDevice.Text = "Update Using New Configuration"
        Me.cmdUpdateResponseDevice.UseVisualStyleBackColor = True
        '
        'cmdTempFocus
        '
        Me.cmdTempFocus.Location = New System.Drawing.Point(1014, 513)
        Me.cmdTempFocus.Name = "cmdTempFocus"
        Me.cmdTempFocus.Size = New System.Drawing.Size(75, 23)
        Me.cmdTempFocus.TabIndex = 65
        Me.cmdTempFocus.Text = "Temp Focus"
        Me.cmdTempFocus.UseVisualStyleBackColor = True
        '
        'cmdFlashDefault
        '
        Me.cmdFlashDefault.Enabled = False
        Me.cmdFlashDefault.Location = New System.Drawing.Point(497, 513)
        Me.cmdFlashDefault.Name = "cmdFlashDefault"
        Me.cmdFlashDefault.Size = New System.Drawing.Size(203, 23)
        Me.cmdFlashDefault.TabIndex = 68
        Me.cmdFlashDefault.Text = "Restore to Default Configuration"
        Me.cmdFlashDefault.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdNo
        Me.ClientSize = New System.Drawing.Size(988, 542)
        Me.Controls.Add(Me.cmdFlashDefault)
        Me.Controls.Add(Me.cmdTempFocus)
        Me.Controls.Add(Me.cmdUpdateResponseDevice)
        Me.Controls.Add(Me.grpMapButtons)
        Me.Controls.Add(Me.grpInstructions)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpDebugging)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JALROTEC Response Device Configuration Utility v1.0.3 © Northwind Labs " & _
    "2016-17"
        Me.grpDebugging.ResumeLayout(False)
        Me.grpDebugging.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInstructions.ResumeLayout(False)
        Me.grpInstructions.PerformLayout()
        Me.grpMapButtons.ResumeLayout(False)
        Me.grpMapButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCheck As System.Windows.Forms.Button
    Friend WithEvents rtfDefaultHexFile As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboVoiceKey As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboButton1 As System.Windows.Forms.ComboBox
    Friend WithEvents rtfLeft As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtChecksum As System.Windows.Forms.TextBox
    Friend WithEvents cmdChecksum As System.Windows.Forms.Button
    Friend WithEvents cmdDebug As System.Windows.Forms.Button
    Friend WithEvents txtButton1 As System.Windows.Forms.TextBox
    Friend WithEvents lblChecksum As System.Windows.Forms.Label
    Friend WithEvents rtfRight As System.Windows.Forms.RichTextBox
    Friend WithEvents txtButton2 As System.Windows.Forms.TextBox
    Friend WithEvents txtButton3 As System.Windows.Forms.TextBox
    Friend WithEvents txtButton4 As System.Windows.Forms.TextBox
    Friend WithEvents txtButton5 As System.Windows.Forms.TextBox
    Friend WithEvents txtButton6 As System.Windows.Forms.TextBox
    Friend WithEvents txtButton7 As System.Windows.Forms.TextBox
    Friend WithEvents txtButton8 As System.Windows.Forms.TextBox
    Friend WithEvents txtVoiceKey As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grpDebugging As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents cmdDontKnow As System.Windows.Forms.Button
    Friend WithEvents cmdNo As System.Windows.Forms.Button
    Friend WithEvents cmdYes As System.Windows.Forms.Button
    Friend WithEvents grpInstructions As System.Windows.Forms.GroupBox
    Friend WithEvents lblIdentify As System.Windows.Forms.Label
    Friend WithEvents grpMapButtons As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdUpdateResponseDevice As System.Windows.Forms.Button
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNoKeystrokes As System.Windows.Forms.Label
    Friend WithEvents cmdLoadExportedHex As System.Windows.Forms.Button
    Friend WithEvents rtfNewHexFile As System.Windows.Forms.RichTextBox
    Friend WithEvents txtModelVersion As System.Windows.Forms.TextBox
    Friend WithEvents cmdRunCheck As System.Windows.Forms.Button
    Friend WithEvents lblCheckingStatus As System.Windows.Forms.Label
    Friend WithEvents lblCheckFirmware As System.Windows.Forms.Label
    Friend WithEvents cmdTempFocus As System.Windows.Forms.Button
    Friend WithEvents cmdFlashDefault As System.Windows.Forms.Button

End Class
