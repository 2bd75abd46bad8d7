<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemProperties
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPortDestination = New System.Windows.Forms.TextBox()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.chkAlwaysOn = New System.Windows.Forms.CheckBox()
        Me.txtHeartbeatRx = New System.Windows.Forms.TextBox()
        Me.lblHeartbeatRx = New System.Windows.Forms.Label()
        Me.txtHeartbeatTx = New System.Windows.Forms.TextBox()
        Me.lblHeartbeatTx = New System.Windows.Forms.Label()
        Me.txtEOM = New System.Windows.Forms.TextBox()
        Me.lblEOM = New System.Windows.Forms.Label()
        Me.lblConnectionJoin = New System.Windows.Forms.Label()
        Me.txtConnectionJoin = New System.Windows.Forms.TextBox()
        Me.lblStartupCmd = New System.Windows.Forms.Label()
        Me.cboStartupCmd = New System.Windows.Forms.ComboBox()
        Me.txtPortOrigin = New System.Windows.Forms.TextBox()
        Me.lblPortOrigin = New System.Windows.Forms.Label()
        Me.lblDisconnectedJoin = New System.Windows.Forms.Label()
        Me.txtDisconnectedJoin = New System.Windows.Forms.TextBox()
        Me.lblDigitalJoin = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboStartupMacro = New System.Windows.Forms.ComboBox()
        Me.lblStartupMacro = New System.Windows.Forms.Label()
        Me.txtScript = New System.Windows.Forms.TextBox()
        Me.lblScript = New System.Windows.Forms.Label()
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.cboProtocol = New System.Windows.Forms.ComboBox()
        Me.chkAccept = New System.Windows.Forms.CheckBox()
        Me.lblMaxConnections = New System.Windows.Forms.Label()
        Me.txtMaxConnections = New System.Windows.Forms.TextBox()
        Me.cboHeartbeatMode = New System.Windows.Forms.ComboBox()
        Me.lblheartbeatMode = New System.Windows.Forms.Label()
        Me.chkBroadcast = New System.Windows.Forms.CheckBox()
        Me.chkQueue = New System.Windows.Forms.CheckBox()
        Me.txtTextEncoding = New System.Windows.Forms.TextBox()
        Me.lblTextEncoding = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.linkNew = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(165, 491)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 39
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancel"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(61, 13)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "System Name:"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(142, 10)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(165, 20)
        Me.txtName.TabIndex = 1
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIPAddress.Location = New System.Drawing.Point(142, 62)
        Me.txtIPAddress.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(166, 20)
        Me.txtIPAddress.TabIndex = 5
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(107, 89)
        Me.lblPort.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(29, 13)
        Me.lblPort.TabIndex = 6
        Me.lblPort.Text = "Port:"
        '
        'txtPortDestination
        '
        Me.txtPortDestination.Location = New System.Drawing.Point(142, 86)
        Me.txtPortDestination.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPortDestination.Name = "txtPortDestination"
        Me.txtPortDestination.Size = New System.Drawing.Size(44, 20)
        Me.txtPortDestination.TabIndex = 7
        Me.txtPortDestination.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.Location = New System.Drawing.Point(16, 65)
        Me.lblIPAddress.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(120, 13)
        Me.lblIPAddress.TabIndex = 4
        Me.lblIPAddress.Text = "IP Address / Hostname:"
        '
        'chkAlwaysOn
        '
        Me.chkAlwaysOn.AutoSize = True
        Me.chkAlwaysOn.Location = New System.Drawing.Point(142, 204)
        Me.chkAlwaysOn.Name = "chkAlwaysOn"
        Me.chkAlwaysOn.Size = New System.Drawing.Size(166, 17)
        Me.chkAlwaysOn.TabIndex = 15
        Me.chkAlwaysOn.Text = "Maintain constant connection"
        Me.chkAlwaysOn.UseVisualStyleBackColor = True
        '
        'txtHeartbeatRx
        '
        Me.txtHeartbeatRx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHeartbeatRx.Location = New System.Drawing.Point(142, 254)
        Me.txtHeartbeatRx.Name = "txtHeartbeatRx"
        Me.txtHeartbeatRx.Size = New System.Drawing.Size(166, 20)
        Me.txtHeartbeatRx.TabIndex = 19
        '
        'lblHeartbeatRx
        '
        Me.lblHeartbeatRx.AutoSize = True
        Me.lblHeartbeatRx.Location = New System.Drawing.Point(63, 257)
        Me.lblHeartbeatRx.Name = "lblHeartbeatRx"
        Me.lblHeartbeatRx.Size = New System.Drawing.Size(73, 13)
        Me.lblHeartbeatRx.TabIndex = 18
        Me.lblHeartbeatRx.Text = "Heartbeat Rx:"
        '
        'txtHeartbeatTx
        '
        Me.txtHeartbeatTx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHeartbeatTx.Location = New System.Drawing.Point(142, 280)
        Me.txtHeartbeatTx.Name = "txtHeartbeatTx"
        Me.txtHeartbeatTx.Size = New System.Drawing.Size(166, 20)
        Me.txtHeartbeatTx.TabIndex = 21
        '
        'lblHeartbeatTx
        '
        Me.lblHeartbeatTx.AutoSize = True
        Me.lblHeartbeatTx.Location = New System.Drawing.Point(64, 283)
        Me.lblHeartbeatTx.Name = "lblHeartbeatTx"
        Me.lblHeartbeatTx.Size = New System.Drawing.Size(72, 13)
        Me.lblHeartbeatTx.TabIndex = 20
        Me.lblHeartbeatTx.Text = "Heartbeat Tx:"
        '
        'txtEOM
        '
        Me.txtEOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOM.Location = New System.Drawing.Point(142, 306)
        Me.txtEOM.Name = "txtEOM"
        Me.txtEOM.Size = New System.Drawing.Size(166, 20)
        Me.txtEOM.TabIndex = 23
        '
        'lblEOM
        '
        Me.lblEOM.AutoSize = True
        Me.lblEOM.Location = New System.Drawing.Point(102, 309)
        Me.lblEOM.Name = "lblEOM"
        Me.lblEOM.Size = New System.Drawing.Size(34, 13)
        Me.lblEOM.TabIndex = 22
        Me.lblEOM.Text = "EOM:"
        '
        'lblConnectionJoin
        '
        Me.lblConnectionJoin.AutoSize = True
        Me.lblConnectionJoin.Location = New System.Drawing.Point(52, 334)
        Me.lblConnectionJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConnectionJoin.Name = "lblConnectionJoin"
        Me.lblConnectionJoin.Size = New System.Drawing.Size(84, 13)
        Me.lblConnectionJoin.TabIndex = 24
        Me.lblConnectionJoin.Text = "Connected Join:"
        '
        'txtConnectionJoin
        '
        Me.txtConnectionJoin.Location = New System.Drawing.Point(142, 331)
        Me.txtConnectionJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtConnectionJoin.Name = "txtConnectionJoin"
        Me.txtConnectionJoin.Size = New System.Drawing.Size(56, 20)
        Me.txtConnectionJoin.TabIndex = 25
        Me.txtConnectionJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStartupCmd
        '
        Me.lblStartupCmd.AutoSize = True
        Me.lblStartupCmd.Location = New System.Drawing.Point(68, 383)
        Me.lblStartupCmd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartupCmd.Name = "lblStartupCmd"
        Me.lblStartupCmd.Size = New System.Drawing.Size(68, 13)
        Me.lblStartupCmd.TabIndex = 30
        Me.lblStartupCmd.Text = "Startup Cmd:"
        '
        'cboStartupCmd
        '
        Me.cboStartupCmd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStartupCmd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartupCmd.FormattingEnabled = True
        Me.cboStartupCmd.Location = New System.Drawing.Point(142, 380)
        Me.cboStartupCmd.Name = "cboStartupCmd"
        Me.cboStartupCmd.Size = New System.Drawing.Size(166, 21)
        Me.cboStartupCmd.TabIndex = 31
        '
        'txtPortOrigin
        '
        Me.txtPortOrigin.Location = New System.Drawing.Point(264, 86)
        Me.txtPortOrigin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPortOrigin.Name = "txtPortOrigin"
        Me.txtPortOrigin.Size = New System.Drawing.Size(44, 20)
        Me.txtPortOrigin.TabIndex = 9
        Me.txtPortOrigin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPortOrigin
        '
        Me.lblPortOrigin.AutoSize = True
        Me.lblPortOrigin.Location = New System.Drawing.Point(203, 89)
        Me.lblPortOrigin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPortOrigin.Name = "lblPortOrigin"
        Me.lblPortOrigin.Size = New System.Drawing.Size(57, 13)
        Me.lblPortOrigin.TabIndex = 8
        Me.lblPortOrigin.Text = "Port origin:"
        '
        'lblDisconnectedJoin
        '
        Me.lblDisconnectedJoin.AutoSize = True
        Me.lblDisconnectedJoin.Location = New System.Drawing.Point(38, 358)
        Me.lblDisconnectedJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDisconnectedJoin.Name = "lblDisconnectedJoin"
        Me.lblDisconnectedJoin.Size = New System.Drawing.Size(98, 13)
        Me.lblDisconnectedJoin.TabIndex = 27
        Me.lblDisconnectedJoin.Text = "Disconnected Join:"
        '
        'txtDisconnectedJoin
        '
        Me.txtDisconnectedJoin.Location = New System.Drawing.Point(142, 355)
        Me.txtDisconnectedJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDisconnectedJoin.Name = "txtDisconnectedJoin"
        Me.txtDisconnectedJoin.Size = New System.Drawing.Size(56, 20)
        Me.txtDisconnectedJoin.TabIndex = 28
        Me.txtDisconnectedJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDigitalJoin
        '
        Me.lblDigitalJoin.AutoSize = True
        Me.lblDigitalJoin.Location = New System.Drawing.Point(202, 334)
        Me.lblDigitalJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDigitalJoin.Name = "lblDigitalJoin"
        Me.lblDigitalJoin.Size = New System.Drawing.Size(53, 13)
        Me.lblDigitalJoin.TabIndex = 26
        Me.lblDigitalJoin.Text = "digital join"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(202, 358)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "digital join"
        '
        'cboStartupMacro
        '
        Me.cboStartupMacro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStartupMacro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartupMacro.FormattingEnabled = True
        Me.cboStartupMacro.Location = New System.Drawing.Point(142, 407)
        Me.cboStartupMacro.Name = "cboStartupMacro"
        Me.cboStartupMacro.Size = New System.Drawing.Size(166, 21)
        Me.cboStartupMacro.TabIndex = 33
        '
        'lblStartupMacro
        '
        Me.lblStartupMacro.AutoSize = True
        Me.lblStartupMacro.Location = New System.Drawing.Point(59, 410)
        Me.lblStartupMacro.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartupMacro.Name = "lblStartupMacro"
        Me.lblStartupMacro.Size = New System.Drawing.Size(77, 13)
        Me.lblStartupMacro.TabIndex = 32
        Me.lblStartupMacro.Text = "Startup Macro:"
        '
        'txtScript
        '
        Me.txtScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScript.Location = New System.Drawing.Point(142, 434)
        Me.txtScript.Name = "txtScript"
        Me.txtScript.Size = New System.Drawing.Size(166, 20)
        Me.txtScript.TabIndex = 35
        '
        'lblScript
        '
        Me.lblScript.AutoSize = True
        Me.lblScript.Location = New System.Drawing.Point(10, 437)
        Me.lblScript.Name = "lblScript"
        Me.lblScript.Size = New System.Drawing.Size(126, 13)
        Me.lblScript.TabIndex = 34
        Me.lblScript.Text = "Javascript Send Handler:"
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(87, 39)
        Me.lblProtocol.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(49, 13)
        Me.lblProtocol.TabIndex = 2
        Me.lblProtocol.Text = "Protocol:"
        '
        'cboProtocol
        '
        Me.cboProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProtocol.FormattingEnabled = True
        Me.cboProtocol.Items.AddRange(New Object() {"TCP", "UDP", "HTTP", "HTTPS"})
        Me.cboProtocol.Location = New System.Drawing.Point(142, 36)
        Me.cboProtocol.Name = "cboProtocol"
        Me.cboProtocol.Size = New System.Drawing.Size(165, 21)
        Me.cboProtocol.TabIndex = 3
        '
        'chkAccept
        '
        Me.chkAccept.AutoSize = True
        Me.chkAccept.Location = New System.Drawing.Point(142, 134)
        Me.chkAccept.Name = "chkAccept"
        Me.chkAccept.Size = New System.Drawing.Size(166, 17)
        Me.chkAccept.TabIndex = 11
        Me.chkAccept.Text = "Accept incoming connections"
        Me.chkAccept.UseVisualStyleBackColor = True
        '
        'lblMaxConnections
        '
        Me.lblMaxConnections.AutoSize = True
        Me.lblMaxConnections.Location = New System.Drawing.Point(46, 159)
        Me.lblMaxConnections.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMaxConnections.Name = "lblMaxConnections"
        Me.lblMaxConnections.Size = New System.Drawing.Size(92, 13)
        Me.lblMaxConnections.TabIndex = 12
        Me.lblMaxConnections.Text = "Max Connections:"
        '
        'txtMaxConnections
        '
        Me.txtMaxConnections.Enabled = False
        Me.txtMaxConnections.Location = New System.Drawing.Point(142, 156)
        Me.txtMaxConnections.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMaxConnections.Name = "txtMaxConnections"
        Me.txtMaxConnections.Size = New System.Drawing.Size(44, 20)
        Me.txtMaxConnections.TabIndex = 13
        Me.txtMaxConnections.Text = "0"
        Me.txtMaxConnections.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboHeartbeatMode
        '
        Me.cboHeartbeatMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeartbeatMode.FormattingEnabled = True
        Me.cboHeartbeatMode.Items.AddRange(New Object() {"No Heartbeat", "Reply Mode", "Initiate Mode "})
        Me.cboHeartbeatMode.Location = New System.Drawing.Point(142, 227)
        Me.cboHeartbeatMode.Name = "cboHeartbeatMode"
        Me.cboHeartbeatMode.Size = New System.Drawing.Size(165, 21)
        Me.cboHeartbeatMode.TabIndex = 17
        '
        'lblheartbeatMode
        '
        Me.lblheartbeatMode.AutoSize = True
        Me.lblheartbeatMode.Location = New System.Drawing.Point(49, 230)
        Me.lblheartbeatMode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblheartbeatMode.Name = "lblheartbeatMode"
        Me.lblheartbeatMode.Size = New System.Drawing.Size(87, 13)
        Me.lblheartbeatMode.TabIndex = 16
        Me.lblheartbeatMode.Text = "Heartbeat Mode:"
        '
        'chkBroadcast
        '
        Me.chkBroadcast.AutoSize = True
        Me.chkBroadcast.Location = New System.Drawing.Point(142, 111)
        Me.chkBroadcast.Name = "chkBroadcast"
        Me.chkBroadcast.Size = New System.Drawing.Size(160, 17)
        Me.chkBroadcast.TabIndex = 10
        Me.chkBroadcast.Text = "Accept broadcast messages"
        Me.chkBroadcast.UseVisualStyleBackColor = True
        '
        'chkQueue
        '
        Me.chkQueue.AutoSize = True
        Me.chkQueue.Location = New System.Drawing.Point(142, 181)
        Me.chkQueue.Name = "chkQueue"
        Me.chkQueue.Size = New System.Drawing.Size(168, 17)
        Me.chkQueue.TabIndex = 14
        Me.chkQueue.Text = "Queue messages when offline"
        Me.chkQueue.UseVisualStyleBackColor = True
        '
        'txtTextEncoding
        '
        Me.txtTextEncoding.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTextEncoding.Location = New System.Drawing.Point(142, 460)
        Me.txtTextEncoding.Name = "txtTextEncoding"
        Me.txtTextEncoding.Size = New System.Drawing.Size(166, 20)
        Me.txtTextEncoding.TabIndex = 37
        '
        'lblTextEncoding
        '
        Me.lblTextEncoding.AutoSize = True
        Me.lblTextEncoding.Location = New System.Drawing.Point(57, 463)
        Me.lblTextEncoding.Name = "lblTextEncoding"
        Me.lblTextEncoding.Size = New System.Drawing.Size(79, 13)
        Me.lblTextEncoding.TabIndex = 36
        Me.lblTextEncoding.TabStop = True
        Me.lblTextEncoding.Text = "Text Encoding:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 504)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(29, 13)
        Me.LinkLabel1.TabIndex = 38
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Help"
        '
        'linkNew
        '
        Me.linkNew.AutoSize = True
        Me.linkNew.Location = New System.Drawing.Point(64, 504)
        Me.linkNew.Name = "linkNew"
        Me.linkNew.Size = New System.Drawing.Size(80, 13)
        Me.linkNew.TabIndex = 40
        Me.linkNew.TabStop = True
        Me.linkNew.Text = "New UI (BETA)"
        '
        'frmSystemProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(323, 532)
        Me.Controls.Add(Me.linkNew)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblTextEncoding)
        Me.Controls.Add(Me.txtTextEncoding)
        Me.Controls.Add(Me.chkQueue)
        Me.Controls.Add(Me.chkBroadcast)
        Me.Controls.Add(Me.cboHeartbeatMode)
        Me.Controls.Add(Me.lblheartbeatMode)
        Me.Controls.Add(Me.lblMaxConnections)
        Me.Controls.Add(Me.txtMaxConnections)
        Me.Controls.Add(Me.chkAccept)
        Me.Controls.Add(Me.cboProtocol)
        Me.Controls.Add(Me.lblProtocol)
        Me.Controls.Add(Me.txtScript)
        Me.Controls.Add(Me.lblScript)
        Me.Controls.Add(Me.cboStartupMacro)
        Me.Controls.Add(Me.lblStartupMacro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDigitalJoin)
        Me.Controls.Add(Me.lblDisconnectedJoin)
        Me.Controls.Add(Me.txtDisconnectedJoin)
        Me.Controls.Add(Me.lblPortOrigin)
        Me.Controls.Add(Me.txtPortOrigin)
        Me.Controls.Add(Me.cboStartupCmd)
        Me.Controls.Add(Me.lblStartupCmd)
        Me.Controls.Add(Me.lblConnectionJoin)
        Me.Controls.Add(Me.txtConnectionJoin)
        Me.Controls.Add(Me.txtEOM)
        Me.Controls.Add(Me.lblEOM)
        Me.Controls.Add(Me.txtHeartbeatTx)
        Me.Controls.Add(Me.lblHeartbeatTx)
        Me.Controls.Add(Me.txtHeartbeatRx)
        Me.Controls.Add(Me.lblHeartbeatRx)
        Me.Controls.Add(Me.chkAlwaysOn)
        Me.Controls.Add(Me.txtIPAddress)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.txtPortDestination)
        Me.Controls.Add(Me.lblIPAddress)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(339, 566)
        Me.Name = "frmSystemProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPortDestination As System.Windows.Forms.TextBox
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents chkAlwaysOn As System.Windows.Forms.CheckBox
    Friend WithEvents txtHeartbeatRx As System.Windows.Forms.TextBox
    Friend WithEvents lblHeartbeatRx As System.Windows.Forms.Label
    Friend WithEvents txtHeartbeatTx As System.Windows.Forms.TextBox
    Friend WithEvents lblHeartbeatTx As System.Windows.Forms.Label
    Friend WithEvents txtEOM As System.Windows.Forms.TextBox
    Friend WithEvents lblEOM As System.Windows.Forms.Label
    Friend WithEvents lblConnectionJoin As System.Windows.Forms.Label
    Friend WithEvents txtConnectionJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblStartupCmd As System.Windows.Forms.Label
    Friend WithEvents cboStartupCmd As System.Windows.Forms.ComboBox
    Friend WithEvents txtPortOrigin As System.Windows.Forms.TextBox
    Friend WithEvents lblPortOrigin As System.Windows.Forms.Label
    Friend WithEvents lblDisconnectedJoin As System.Windows.Forms.Label
    Friend WithEvents txtDisconnectedJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblDigitalJoin As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboStartupMacro As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartupMacro As System.Windows.Forms.Label
    Friend WithEvents txtScript As System.Windows.Forms.TextBox
    Friend WithEvents lblScript As System.Windows.Forms.Label
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents cboProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents chkAccept As System.Windows.Forms.CheckBox
    Friend WithEvents lblMaxConnections As System.Windows.Forms.Label
    Friend WithEvents txtMaxConnections As System.Windows.Forms.TextBox
    Friend WithEvents cboHeartbeatMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblheartbeatMode As System.Windows.Forms.Label
    Friend WithEvents chkBroadcast As System.Windows.Forms.CheckBox
    Friend WithEvents chkQueue As System.Windows.Forms.CheckBox
    Friend WithEvents txtTextEncoding As System.Windows.Forms.TextBox
    Friend WithEvents lblTextEncoding As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents linkNew As LinkLabel
End Class
