<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VideoWindowProperties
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtJoin = New System.Windows.Forms.TextBox
        Me.lblJoin = New System.Windows.Forms.Label
        Me.grpPosition = New System.Windows.Forms.GroupBox
        Me.txtH = New System.Windows.Forms.TextBox
        Me.lblH = New System.Windows.Forms.Label
        Me.txtW = New System.Windows.Forms.TextBox
        Me.lblW = New System.Windows.Forms.Label
        Me.txtY = New System.Windows.Forms.TextBox
        Me.lblY = New System.Windows.Forms.Label
        Me.txtX = New System.Windows.Forms.TextBox
        Me.lblX = New System.Windows.Forms.Label
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.lblURL = New System.Windows.Forms.Label
        Me.grpDigital = New System.Windows.Forms.GroupBox
        Me.txtJoinStop = New System.Windows.Forms.TextBox
        Me.lblStop = New System.Windows.Forms.Label
        Me.txtJoinPlayPause = New System.Windows.Forms.TextBox
        Me.lblPlayPause = New System.Windows.Forms.Label
        Me.chkStopInBG = New System.Windows.Forms.CheckBox
        Me.txtRealm = New System.Windows.Forms.TextBox
        Me.lblRealm = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.lblUsername = New System.Windows.Forms.Label
        Me.chkShowControl = New System.Windows.Forms.CheckBox
        Me.chkAutoPlay = New System.Windows.Forms.CheckBox
        Me.tabVideo = New System.Windows.Forms.TabControl
        Me.tabDesign = New System.Windows.Forms.TabPage
        Me.chkAirplay = New System.Windows.Forms.CheckBox
        Me.chkCache = New System.Windows.Forms.CheckBox
        Me.btnClearColor = New System.Windows.Forms.Button
        Me.lblBGColor = New System.Windows.Forms.Label
        Me.picBGColor = New System.Windows.Forms.PictureBox
        Me.cboVideoFormat = New System.Windows.Forms.ComboBox
        Me.lblFormat = New System.Windows.Forms.Label
        Me.tabSecurity = New System.Windows.Forms.TabPage
        Me.lblAuthProxy = New System.Windows.Forms.Label
        Me.cboAuthProxy = New System.Windows.Forms.ComboBox
        Me.lblAuthMethod = New System.Windows.Forms.Label
        Me.cboAuthMethod = New System.Windows.Forms.ComboBox
        Me.txtAuthHost = New System.Windows.Forms.TextBox
        Me.txtHost = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.grpPosition.SuspendLayout()
        Me.grpDigital.SuspendLayout()
        Me.tabVideo.SuspendLayout()
        Me.tabDesign.SuspendLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSecurity.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(158, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "used to set dynamic URL path"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(98, 56)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 3
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(36, 59)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(58, 13)
        Me.lblJoin.TabIndex = 2
        Me.lblJoin.Text = "Serial Join:"
        '
        'grpPosition
        '
        Me.grpPosition.Controls.Add(Me.txtH)
        Me.grpPosition.Controls.Add(Me.lblH)
        Me.grpPosition.Controls.Add(Me.txtW)
        Me.grpPosition.Controls.Add(Me.lblW)
        Me.grpPosition.Controls.Add(Me.txtY)
        Me.grpPosition.Controls.Add(Me.lblY)
        Me.grpPosition.Controls.Add(Me.txtX)
        Me.grpPosition.Controls.Add(Me.lblX)
        Me.grpPosition.Location = New System.Drawing.Point(9, 236)
        Me.grpPosition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Name = "grpPosition"
        Me.grpPosition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Size = New System.Drawing.Size(301, 49)
        Me.grpPosition.TabIndex = 8
        Me.grpPosition.TabStop = False
        Me.grpPosition.Text = "Position"
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(233, 17)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(30, 20)
        Me.txtH.TabIndex = 7
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.Location = New System.Drawing.Point(213, 20)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 6
        Me.lblH.Text = "H:"
        '
        'txtW
        '
        Me.txtW.Location = New System.Drawing.Point(179, 17)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(30, 20)
        Me.txtW.TabIndex = 5
        Me.txtW.Text = "0"
        Me.txtW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.Location = New System.Drawing.Point(157, 20)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 4
        Me.lblW.Text = "W:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(123, 17)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(30, 20)
        Me.txtY.TabIndex = 3
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(104, 20)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(70, 17)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(30, 20)
        Me.txtX.TabIndex = 1
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(50, 20)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "X:"
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(98, 5)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(2)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(212, 20)
        Me.txtURL.TabIndex = 1
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(26, 8)
        Me.lblURL.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(68, 13)
        Me.lblURL.TabIndex = 0
        Me.lblURL.Text = "Stream URL:"
        '
        'grpDigital
        '
        Me.grpDigital.Controls.Add(Me.txtJoinStop)
        Me.grpDigital.Controls.Add(Me.lblStop)
        Me.grpDigital.Controls.Add(Me.txtJoinPlayPause)
        Me.grpDigital.Controls.Add(Me.lblPlayPause)
        Me.grpDigital.Location = New System.Drawing.Point(9, 180)
        Me.grpDigital.Name = "grpDigital"
        Me.grpDigital.Size = New System.Drawing.Size(301, 51)
        Me.grpDigital.TabIndex = 9
        Me.grpDigital.TabStop = False
        Me.grpDigital.Text = "Digital Joins"
        '
        'txtJoinStop
        '
        Me.txtJoinStop.Location = New System.Drawing.Point(190, 18)
        Me.txtJoinStop.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinStop.Name = "txtJoinStop"
        Me.txtJoinStop.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinStop.TabIndex = 9
        Me.txtJoinStop.Text = "0"
        Me.txtJoinStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStop
        '
        Me.lblStop.AutoSize = True
        Me.lblStop.Location = New System.Drawing.Point(154, 21)
        Me.lblStop.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStop.Name = "lblStop"
        Me.lblStop.Size = New System.Drawing.Size(32, 13)
        Me.lblStop.TabIndex = 8
        Me.lblStop.Text = "Stop:"
        '
        'txtJoinPlayPause
        '
        Me.txtJoinPlayPause.Location = New System.Drawing.Point(90, 18)
        Me.txtJoinPlayPause.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinPlayPause.Name = "txtJoinPlayPause"
        Me.txtJoinPlayPause.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinPlayPause.TabIndex = 7
        Me.txtJoinPlayPause.Text = "0"
        Me.txtJoinPlayPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPlayPause
        '
        Me.lblPlayPause.AutoSize = True
        Me.lblPlayPause.Location = New System.Drawing.Point(21, 21)
        Me.lblPlayPause.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPlayPause.Name = "lblPlayPause"
        Me.lblPlayPause.Size = New System.Drawing.Size(65, 13)
        Me.lblPlayPause.TabIndex = 6
        Me.lblPlayPause.Text = "Play/Pause:"
        '
        'chkStopInBG
        '
        Me.chkStopInBG.AutoSize = True
        Me.chkStopInBG.Checked = True
        Me.chkStopInBG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStopInBG.Location = New System.Drawing.Point(98, 81)
        Me.chkStopInBG.Name = "chkStopInBG"
        Me.chkStopInBG.Size = New System.Drawing.Size(127, 17)
        Me.chkStopInBG.TabIndex = 11
        Me.chkStopInBG.Text = "Stop when not visible"
        Me.chkStopInBG.UseVisualStyleBackColor = True
        '
        'txtRealm
        '
        Me.txtRealm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRealm.Location = New System.Drawing.Point(79, 53)
        Me.txtRealm.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRealm.Name = "txtRealm"
        Me.txtRealm.Size = New System.Drawing.Size(228, 20)
        Me.txtRealm.TabIndex = 18
        '
        'lblRealm
        '
        Me.lblRealm.AutoSize = True
        Me.lblRealm.Location = New System.Drawing.Point(34, 56)
        Me.lblRealm.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRealm.Name = "lblRealm"
        Me.lblRealm.Size = New System.Drawing.Size(40, 13)
        Me.lblRealm.TabIndex = 17
        Me.lblRealm.Text = "Realm:"
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(79, 29)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(228, 20)
        Me.txtPassword.TabIndex = 16
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(18, 32)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 15
        Me.lblPassword.Text = "Password:"
        '
        'txtUsername
        '
        Me.txtUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsername.Location = New System.Drawing.Point(79, 5)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(228, 20)
        Me.txtUsername.TabIndex = 14
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(16, 8)
        Me.lblUsername.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(58, 13)
        Me.lblUsername.TabIndex = 13
        Me.lblUsername.Text = "Username:"
        '
        'chkShowControl
        '
        Me.chkShowControl.AutoSize = True
        Me.chkShowControl.Checked = True
        Me.chkShowControl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowControl.Location = New System.Drawing.Point(98, 104)
        Me.chkShowControl.Name = "chkShowControl"
        Me.chkShowControl.Size = New System.Drawing.Size(165, 17)
        Me.chkShowControl.TabIndex = 13
        Me.chkShowControl.Text = "Show default controls overlay"
        Me.chkShowControl.UseVisualStyleBackColor = True
        '
        'chkAutoPlay
        '
        Me.chkAutoPlay.AutoSize = True
        Me.chkAutoPlay.Checked = True
        Me.chkAutoPlay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoPlay.Location = New System.Drawing.Point(98, 127)
        Me.chkAutoPlay.Name = "chkAutoPlay"
        Me.chkAutoPlay.Size = New System.Drawing.Size(111, 17)
        Me.chkAutoPlay.TabIndex = 14
        Me.chkAutoPlay.Text = "Automatically Play"
        Me.chkAutoPlay.UseVisualStyleBackColor = True
        '
        'tabVideo
        '
        Me.tabVideo.Controls.Add(Me.tabDesign)
        Me.tabVideo.Controls.Add(Me.tabSecurity)
        Me.tabVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabVideo.Location = New System.Drawing.Point(0, 0)
        Me.tabVideo.Name = "tabVideo"
        Me.tabVideo.SelectedIndex = 0
        Me.tabVideo.Size = New System.Drawing.Size(323, 316)
        Me.tabVideo.TabIndex = 15
        '
        'tabDesign
        '
        Me.tabDesign.Controls.Add(Me.chkAirplay)
        Me.tabDesign.Controls.Add(Me.chkCache)
        Me.tabDesign.Controls.Add(Me.btnClearColor)
        Me.tabDesign.Controls.Add(Me.lblBGColor)
        Me.tabDesign.Controls.Add(Me.picBGColor)
        Me.tabDesign.Controls.Add(Me.cboVideoFormat)
        Me.tabDesign.Controls.Add(Me.lblFormat)
        Me.tabDesign.Controls.Add(Me.lblURL)
        Me.tabDesign.Controls.Add(Me.chkAutoPlay)
        Me.tabDesign.Controls.Add(Me.grpPosition)
        Me.tabDesign.Controls.Add(Me.chkShowControl)
        Me.tabDesign.Controls.Add(Me.lblJoin)
        Me.tabDesign.Controls.Add(Me.chkStopInBG)
        Me.tabDesign.Controls.Add(Me.txtJoin)
        Me.tabDesign.Controls.Add(Me.grpDigital)
        Me.tabDesign.Controls.Add(Me.Label1)
        Me.tabDesign.Controls.Add(Me.txtURL)
        Me.tabDesign.Location = New System.Drawing.Point(4, 22)
        Me.tabDesign.Name = "tabDesign"
        Me.tabDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDesign.Size = New System.Drawing.Size(315, 290)
        Me.tabDesign.TabIndex = 0
        Me.tabDesign.Text = "Design"
        Me.tabDesign.UseVisualStyleBackColor = True
        '
        'chkAirplay
        '
        Me.chkAirplay.AutoSize = True
        Me.chkAirplay.Checked = True
        Me.chkAirplay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAirplay.Location = New System.Drawing.Point(98, 150)
        Me.chkAirplay.Name = "chkAirplay"
        Me.chkAirplay.Size = New System.Drawing.Size(85, 17)
        Me.chkAirplay.TabIndex = 31
        Me.chkAirplay.Text = "Allow Airplay"
        Me.chkAirplay.UseVisualStyleBackColor = True
        '
        'chkCache
        '
        Me.chkCache.AutoSize = True
        Me.chkCache.Checked = True
        Me.chkCache.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCache.Location = New System.Drawing.Point(215, 127)
        Me.chkCache.Name = "chkCache"
        Me.chkCache.Size = New System.Drawing.Size(63, 17)
        Me.chkCache.TabIndex = 30
        Me.chkCache.Text = "Cache?"
        Me.chkCache.UseVisualStyleBackColor = True
        '
        'btnClearColor
        '
        Me.btnClearColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearColor.Location = New System.Drawing.Point(55, 109)
        Me.btnClearColor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearColor.Name = "btnClearColor"
        Me.btnClearColor.Size = New System.Drawing.Size(20, 19)
        Me.btnClearColor.TabIndex = 29
        Me.btnClearColor.Text = "X"
        Me.btnClearColor.UseVisualStyleBackColor = True
        '
        'lblBGColor
        '
        Me.lblBGColor.AutoSize = True
        Me.lblBGColor.Location = New System.Drawing.Point(22, 85)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(52, 13)
        Me.lblBGColor.TabIndex = 27
        Me.lblBGColor.Text = "BG Color:"
        '
        'picBGColor
        '
        Me.picBGColor.BackColor = System.Drawing.Color.White
        Me.picBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBGColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBGColor.Location = New System.Drawing.Point(24, 104)
        Me.picBGColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBGColor.Name = "picBGColor"
        Me.picBGColor.Size = New System.Drawing.Size(27, 27)
        Me.picBGColor.TabIndex = 28
        Me.picBGColor.TabStop = False
        '
        'cboVideoFormat
        '
        Me.cboVideoFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideoFormat.FormattingEnabled = True
        Me.cboVideoFormat.Items.AddRange(New Object() {"MJPEG", "h.264", "MPEG4"})
        Me.cboVideoFormat.Location = New System.Drawing.Point(98, 30)
        Me.cboVideoFormat.Name = "cboVideoFormat"
        Me.cboVideoFormat.Size = New System.Drawing.Size(212, 21)
        Me.cboVideoFormat.TabIndex = 22
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.Location = New System.Drawing.Point(21, 33)
        Me.lblFormat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(72, 13)
        Me.lblFormat.TabIndex = 15
        Me.lblFormat.Text = "Video Format:"
        '
        'tabSecurity
        '
        Me.tabSecurity.Controls.Add(Me.lblAuthProxy)
        Me.tabSecurity.Controls.Add(Me.cboAuthProxy)
        Me.tabSecurity.Controls.Add(Me.lblAuthMethod)
        Me.tabSecurity.Controls.Add(Me.cboAuthMethod)
        Me.tabSecurity.Controls.Add(Me.txtAuthHost)
        Me.tabSecurity.Controls.Add(Me.txtHost)
        Me.tabSecurity.Controls.Add(Me.txtRealm)
        Me.tabSecurity.Controls.Add(Me.lblRealm)
        Me.tabSecurity.Controls.Add(Me.txtUsername)
        Me.tabSecurity.Controls.Add(Me.txtPassword)
        Me.tabSecurity.Controls.Add(Me.lblUsername)
        Me.tabSecurity.Controls.Add(Me.lblPassword)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 22)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSecurity.Size = New System.Drawing.Size(315, 290)
        Me.tabSecurity.TabIndex = 1
        Me.tabSecurity.Text = "Security"
        Me.tabSecurity.UseVisualStyleBackColor = True
        '
        'lblAuthProxy
        '
        Me.lblAuthProxy.AutoSize = True
        Me.lblAuthProxy.Location = New System.Drawing.Point(13, 133)
        Me.lblAuthProxy.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAuthProxy.Name = "lblAuthProxy"
        Me.lblAuthProxy.Size = New System.Drawing.Size(61, 13)
        Me.lblAuthProxy.TabIndex = 24
        Me.lblAuthProxy.Text = "Auth Proxy:"
        '
        'cboAuthProxy
        '
        Me.cboAuthProxy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuthProxy.FormattingEnabled = True
        Me.cboAuthProxy.Items.AddRange(New Object() {"None", "HTTP", "HTTPS", "SOCKS"})
        Me.cboAuthProxy.Location = New System.Drawing.Point(79, 130)
        Me.cboAuthProxy.Name = "cboAuthProxy"
        Me.cboAuthProxy.Size = New System.Drawing.Size(228, 21)
        Me.cboAuthProxy.TabIndex = 23
        '
        'lblAuthMethod
        '
        Me.lblAuthMethod.AutoSize = True
        Me.lblAuthMethod.Location = New System.Drawing.Point(3, 106)
        Me.lblAuthMethod.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAuthMethod.Name = "lblAuthMethod"
        Me.lblAuthMethod.Size = New System.Drawing.Size(71, 13)
        Me.lblAuthMethod.TabIndex = 22
        Me.lblAuthMethod.Text = "Auth Method:"
        '
        'cboAuthMethod
        '
        Me.cboAuthMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuthMethod.FormattingEnabled = True
        Me.cboAuthMethod.Items.AddRange(New Object() {"HTTP Basic", "HTTP Digest", "Negotiate"})
        Me.cboAuthMethod.Location = New System.Drawing.Point(79, 103)
        Me.cboAuthMethod.Name = "cboAuthMethod"
        Me.cboAuthMethod.Size = New System.Drawing.Size(228, 21)
        Me.cboAuthMethod.TabIndex = 21
        '
        'txtAuthHost
        '
        Me.txtAuthHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAuthHost.Location = New System.Drawing.Point(79, 77)
        Me.txtAuthHost.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAuthHost.Name = "txtAuthHost"
        Me.txtAuthHost.Size = New System.Drawing.Size(228, 20)
        Me.txtAuthHost.TabIndex = 20
        '
        'txtHost
        '
        Me.txtHost.AutoSize = True
        Me.txtHost.Location = New System.Drawing.Point(42, 80)
        Me.txtHost.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(32, 13)
        Me.txtHost.TabIndex = 19
        Me.txtHost.Text = "Host:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OK_Button)
        Me.Panel1.Controls.Add(Me.Cancel_Button)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 316)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(323, 46)
        Me.Panel1.TabIndex = 16
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(155, 11)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "&OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Location = New System.Drawing.Point(236, 11)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 0
        Me.Cancel_Button.Text = "&Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'VideoWindowProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 362)
        Me.Controls.Add(Me.tabVideo)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(339, 367)
        Me.Name = "VideoWindowProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Video Window Properties"
        Me.grpPosition.ResumeLayout(False)
        Me.grpPosition.PerformLayout()
        Me.grpDigital.ResumeLayout(False)
        Me.grpDigital.PerformLayout()
        Me.tabVideo.ResumeLayout(False)
        Me.tabDesign.ResumeLayout(False)
        Me.tabDesign.PerformLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSecurity.ResumeLayout(False)
        Me.tabSecurity.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents grpPosition As System.Windows.Forms.GroupBox
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents grpDigital As System.Windows.Forms.GroupBox
    Friend WithEvents txtJoinStop As System.Windows.Forms.TextBox
    Friend WithEvents lblStop As System.Windows.Forms.Label
    Friend WithEvents txtJoinPlayPause As System.Windows.Forms.TextBox
    Friend WithEvents lblPlayPause As System.Windows.Forms.Label
    Friend WithEvents chkStopInBG As System.Windows.Forms.CheckBox
    Friend WithEvents txtRealm As System.Windows.Forms.TextBox
    Friend WithEvents lblRealm As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents chkShowControl As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoPlay As System.Windows.Forms.CheckBox
    Friend WithEvents tabVideo As System.Windows.Forms.TabControl
    Friend WithEvents tabDesign As System.Windows.Forms.TabPage
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblAuthProxy As System.Windows.Forms.Label
    Friend WithEvents cboAuthProxy As System.Windows.Forms.ComboBox
    Friend WithEvents lblAuthMethod As System.Windows.Forms.Label
    Friend WithEvents cboAuthMethod As System.Windows.Forms.ComboBox
    Friend WithEvents txtAuthHost As System.Windows.Forms.TextBox
    Friend WithEvents txtHost As System.Windows.Forms.Label
    Friend WithEvents cboVideoFormat As System.Windows.Forms.ComboBox
    Friend WithEvents btnClearColor As System.Windows.Forms.Button
    Friend WithEvents lblBGColor As System.Windows.Forms.Label
    Friend WithEvents picBGColor As System.Windows.Forms.PictureBox
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents chkCache As System.Windows.Forms.CheckBox
    Friend WithEvents chkAirplay As System.Windows.Forms.CheckBox
End Class
