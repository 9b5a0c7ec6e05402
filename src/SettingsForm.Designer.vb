<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkPathUnknown = New System.Windows.Forms.CheckBox
        Me.chkPathForward = New System.Windows.Forms.CheckBox
        Me.chkActionLost = New System.Windows.Forms.CheckBox
        Me.chkActionDrop = New System.Windows.Forms.CheckBox
        Me.chkActionAllow = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.rdoBrowseLog = New System.Windows.Forms.RadioButton
        Me.rdoDetectLog = New System.Windows.Forms.RadioButton
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.chkSaveSplits = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkDHCP = New System.Windows.Forms.CheckBox
        Me.chkNetBIOS138 = New System.Windows.Forms.CheckBox
        Me.chkNetBIOS137 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkPathReceive = New System.Windows.Forms.CheckBox
        Me.chkPathSend = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkProtoICMP = New System.Windows.Forms.CheckBox
        Me.chkProtoUDP = New System.Windows.Forms.CheckBox
        Me.chkProtoTCP = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkUseRefresh = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkUseDNS = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdDetectLog = New System.Windows.Forms.Button
        Me.txtLogName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DataGridViewServices = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.DataGridViewProtocols = New System.Windows.Forms.DataGridView
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.DataGridViewSuggestions = New System.Windows.Forms.DataGridView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtInfo = New System.Windows.Forms.TextBox
        Me.lblSupport = New System.Windows.Forms.LinkLabel
        Me.lblAppName = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridViewServices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridViewProtocols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridViewSuggestions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(81, 380)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(73, 23)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(4, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(668, 372)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkPathUnknown)
        Me.TabPage1.Controls.Add(Me.chkPathForward)
        Me.TabPage1.Controls.Add(Me.chkActionLost)
        Me.TabPage1.Controls.Add(Me.chkActionDrop)
        Me.TabPage1.Controls.Add(Me.chkActionAllow)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.rdoBrowseLog)
        Me.TabPage1.Controls.Add(Me.rdoDetectLog)
        Me.TabPage1.Controls.Add(Me.cmdBrowse)
        Me.TabPage1.Controls.Add(Me.chkSaveSplits)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.chkDHCP)
        Me.TabPage1.Controls.Add(Me.chkNetBIOS138)
        Me.TabPage1.Controls.Add(Me.chkNetBIOS137)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.chkPathReceive)
        Me.TabPage1.Controls.Add(Me.chkPathSend)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.chkProtoICMP)
        Me.TabPage1.Controls.Add(Me.chkProtoUDP)
        Me.TabPage1.Controls.Add(Me.chkProtoTCP)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.chkUseRefresh)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.chkUseDNS)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cmdDetectLog)
        Me.TabPage1.Controls.Add(Me.txtLogName)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(660, 346)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkPathUnknown
        '
        Me.chkPathUnknown.AutoSize = True
        Me.chkPathUnknown.Location = New System.Drawing.Point(346, 201)
        Me.chkPathUnknown.Name = "chkPathUnknown"
        Me.chkPathUnknown.Size = New System.Drawing.Size(72, 17)
        Me.chkPathUnknown.TabIndex = 43
        Me.chkPathUnknown.Text = "Unknown"
        Me.chkPathUnknown.UseVisualStyleBackColor = True
        '
        'chkPathForward
        '
        Me.chkPathForward.AutoSize = True
        Me.chkPathForward.Location = New System.Drawing.Point(276, 201)
        Me.chkPathForward.Name = "chkPathForward"
        Me.chkPathForward.Size = New System.Drawing.Size(64, 17)
        Me.chkPathForward.TabIndex = 42
        Me.chkPathForward.Text = "Forward"
        Me.chkPathForward.UseVisualStyleBackColor = True
        '
        'chkActionLost
        '
        Me.chkActionLost.AutoSize = True
        Me.chkActionLost.Location = New System.Drawing.Point(276, 230)
        Me.chkActionLost.Name = "chkActionLost"
        Me.chkActionLost.Size = New System.Drawing.Size(128, 17)
        Me.chkActionLost.TabIndex = 41
        Me.chkActionLost.Text = "INFO-EVENTS-LOST"
        Me.chkActionLost.UseVisualStyleBackColor = True
        '
        'chkActionDrop
        '
        Me.chkActionDrop.AutoSize = True
        Me.chkActionDrop.Location = New System.Drawing.Point(206, 230)
        Me.chkActionDrop.Name = "chkActionDrop"
        Me.chkActionDrop.Size = New System.Drawing.Size(49, 17)
        Me.chkActionDrop.TabIndex = 40
        Me.chkActionDrop.Text = "Drop"
        Me.chkActionDrop.UseVisualStyleBackColor = True
        '
        'chkActionAllow
        '
        Me.chkActionAllow.AutoSize = True
        Me.chkActionAllow.Checked = True
        Me.chkActionAllow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActionAllow.Location = New System.Drawing.Point(137, 230)
        Me.chkActionAllow.Name = "chkActionAllow"
        Me.chkActionAllow.Size = New System.Drawing.Size(51, 17)
        Me.chkActionAllow.TabIndex = 39
        Me.chkActionAllow.Text = "Allow"
        Me.chkActionAllow.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 231)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Exclude Action"
        '
        'rdoBrowseLog
        '
        Me.rdoBrowseLog.AutoSize = True
        Me.rdoBrowseLog.Location = New System.Drawing.Point(139, 73)
        Me.rdoBrowseLog.Name = "rdoBrowseLog"
        Me.rdoBrowseLog.Size = New System.Drawing.Size(183, 17)
        Me.rdoBrowseLog.TabIndex = 36
        Me.rdoBrowseLog.Text = "Manually Browse Firewall Log File"
        Me.rdoBrowseLog.UseVisualStyleBackColor = True
        '
        'rdoDetectLog
        '
        Me.rdoDetectLog.AutoSize = True
        Me.rdoDetectLog.Checked = True
        Me.rdoDetectLog.Location = New System.Drawing.Point(139, 45)
        Me.rdoDetectLog.Name = "rdoDetectLog"
        Me.rdoDetectLog.Size = New System.Drawing.Size(158, 17)
        Me.rdoDetectLog.TabIndex = 35
        Me.rdoDetectLog.TabStop = True
        Me.rdoDetectLog.Text = "Auto-detect Firewall Log File"
        Me.rdoDetectLog.UseVisualStyleBackColor = True
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(340, 70)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 34
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'chkSaveSplits
        '
        Me.chkSaveSplits.AutoSize = True
        Me.chkSaveSplits.Checked = True
        Me.chkSaveSplits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveSplits.Location = New System.Drawing.Point(137, 315)
        Me.chkSaveSplits.Name = "chkSaveSplits"
        Me.chkSaveSplits.Size = New System.Drawing.Size(15, 14)
        Me.chkSaveSplits.TabIndex = 33
        Me.chkSaveSplits.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 316)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Save Panel Positions"
        '
        'chkDHCP
        '
        Me.chkDHCP.AutoSize = True
        Me.chkDHCP.Location = New System.Drawing.Point(137, 291)
        Me.chkDHCP.Name = "chkDHCP"
        Me.chkDHCP.Size = New System.Drawing.Size(130, 17)
        Me.chkDHCP.TabIndex = 31
        Me.chkDHCP.Text = "DHCP (UDP 68 to 67)"
        Me.chkDHCP.UseVisualStyleBackColor = True
        '
        'chkNetBIOS138
        '
        Me.chkNetBIOS138.AutoSize = True
        Me.chkNetBIOS138.Location = New System.Drawing.Point(137, 276)
        Me.chkNetBIOS138.Name = "chkNetBIOS138"
        Me.chkNetBIOS138.Size = New System.Drawing.Size(201, 17)
        Me.chkNetBIOS138.TabIndex = 30
        Me.chkNetBIOS138.Text = "NetBIOS datagram (UDP 138 to 138)"
        Me.chkNetBIOS138.UseVisualStyleBackColor = True
        '
        'chkNetBIOS137
        '
        Me.chkNetBIOS137.AutoSize = True
        Me.chkNetBIOS137.Location = New System.Drawing.Point(137, 261)
        Me.chkNetBIOS137.Name = "chkNetBIOS137"
        Me.chkNetBIOS137.Size = New System.Drawing.Size(183, 17)
        Me.chkNetBIOS137.TabIndex = 29
        Me.chkNetBIOS137.Text = "NetBIOS name (UDP 137 to 137)"
        Me.chkNetBIOS137.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 262)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Exclude Common Noise"
        '
        'chkPathReceive
        '
        Me.chkPathReceive.AutoSize = True
        Me.chkPathReceive.Location = New System.Drawing.Point(206, 200)
        Me.chkPathReceive.Name = "chkPathReceive"
        Me.chkPathReceive.Size = New System.Drawing.Size(66, 17)
        Me.chkPathReceive.TabIndex = 27
        Me.chkPathReceive.Text = "Receive"
        Me.chkPathReceive.UseVisualStyleBackColor = True
        '
        'chkPathSend
        '
        Me.chkPathSend.AutoSize = True
        Me.chkPathSend.Checked = True
        Me.chkPathSend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPathSend.Location = New System.Drawing.Point(137, 200)
        Me.chkPathSend.Name = "chkPathSend"
        Me.chkPathSend.Size = New System.Drawing.Size(51, 17)
        Me.chkPathSend.TabIndex = 26
        Me.chkPathSend.Text = "Send"
        Me.chkPathSend.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Exclude Packet Path"
        '
        'chkProtoICMP
        '
        Me.chkProtoICMP.AutoSize = True
        Me.chkProtoICMP.Location = New System.Drawing.Point(276, 168)
        Me.chkProtoICMP.Name = "chkProtoICMP"
        Me.chkProtoICMP.Size = New System.Drawing.Size(52, 17)
        Me.chkProtoICMP.TabIndex = 24
        Me.chkProtoICMP.Text = "ICMP"
        Me.chkProtoICMP.UseVisualStyleBackColor = True
        '
        'chkProtoUDP
        '
        Me.chkProtoUDP.AutoSize = True
        Me.chkProtoUDP.Location = New System.Drawing.Point(206, 168)
        Me.chkProtoUDP.Name = "chkProtoUDP"
        Me.chkProtoUDP.Size = New System.Drawing.Size(49, 17)
        Me.chkProtoUDP.TabIndex = 23
        Me.chkProtoUDP.Text = "UDP"
        Me.chkProtoUDP.UseVisualStyleBackColor = True
        '
        'chkProtoTCP
        '
        Me.chkProtoTCP.AutoSize = True
        Me.chkProtoTCP.Location = New System.Drawing.Point(137, 168)
        Me.chkProtoTCP.Name = "chkProtoTCP"
        Me.chkProtoTCP.Size = New System.Drawing.Size(47, 17)
        Me.chkProtoTCP.TabIndex = 22
        Me.chkProtoTCP.Text = "TCP"
        Me.chkProtoTCP.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Exclude Protocols"
        '
        'chkUseRefresh
        '
        Me.chkUseRefresh.AutoSize = True
        Me.chkUseRefresh.Location = New System.Drawing.Point(137, 136)
        Me.chkUseRefresh.Name = "chkUseRefresh"
        Me.chkUseRefresh.Size = New System.Drawing.Size(186, 17)
        Me.chkUseRefresh.TabIndex = 20
        Me.chkUseRefresh.Text = "(Rescans the log every 5 minutes)"
        Me.chkUseRefresh.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Continuous Refresh"
        '
        'chkUseDNS
        '
        Me.chkUseDNS.AutoSize = True
        Me.chkUseDNS.Location = New System.Drawing.Point(137, 105)
        Me.chkUseDNS.Name = "chkUseDNS"
        Me.chkUseDNS.Size = New System.Drawing.Size(178, 17)
        Me.chkUseDNS.TabIndex = 18
        Me.chkUseDNS.Text = "(This will increase the scan time)"
        Me.chkUseDNS.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Lookup Hostnames"
        '
        'cmdDetectLog
        '
        Me.cmdDetectLog.Location = New System.Drawing.Point(340, 41)
        Me.cmdDetectLog.Name = "cmdDetectLog"
        Me.cmdDetectLog.Size = New System.Drawing.Size(75, 23)
        Me.cmdDetectLog.TabIndex = 16
        Me.cmdDetectLog.Text = "Detect Now"
        Me.cmdDetectLog.UseVisualStyleBackColor = True
        '
        'txtLogName
        '
        Me.txtLogName.Location = New System.Drawing.Point(137, 15)
        Me.txtLogName.Name = "txtLogName"
        Me.txtLogName.Size = New System.Drawing.Size(396, 20)
        Me.txtLogName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Log file location: "
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridViewServices)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(660, 346)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Services"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridViewServices
        '
        Me.DataGridViewServices.AllowUserToAddRows = False
        Me.DataGridViewServices.AllowUserToDeleteRows = False
        Me.DataGridViewServices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewServices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewServices.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewServices.Name = "DataGridViewServices"
        Me.DataGridViewServices.ReadOnly = True
        Me.DataGridViewServices.RowHeadersVisible = False
        Me.DataGridViewServices.Size = New System.Drawing.Size(654, 340)
        Me.DataGridViewServices.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DataGridViewProtocols)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(660, 346)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Protocols"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DataGridViewProtocols
        '
        Me.DataGridViewProtocols.AllowUserToAddRows = False
        Me.DataGridViewProtocols.AllowUserToDeleteRows = False
        Me.DataGridViewProtocols.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewProtocols.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProtocols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewProtocols.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewProtocols.Name = "DataGridViewProtocols"
        Me.DataGridViewProtocols.ReadOnly = True
        Me.DataGridViewProtocols.RowHeadersVisible = False
        Me.DataGridViewProtocols.Size = New System.Drawing.Size(660, 346)
        Me.DataGridViewProtocols.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DataGridViewSuggestions)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(660, 346)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Suggestions"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DataGridViewSuggestions
        '
        Me.DataGridViewSuggestions.AllowUserToAddRows = False
        Me.DataGridViewSuggestions.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridViewSuggestions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewSuggestions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSuggestions.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSuggestions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewSuggestions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSuggestions.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewSuggestions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSuggestions.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewSuggestions.Name = "DataGridViewSuggestions"
        Me.DataGridViewSuggestions.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSuggestions.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewSuggestions.RowHeadersVisible = False
        Me.DataGridViewSuggestions.RowTemplate.DefaultCellStyle.NullValue = Nothing
        Me.DataGridViewSuggestions.RowTemplate.Height = 18
        Me.DataGridViewSuggestions.Size = New System.Drawing.Size(660, 346)
        Me.DataGridViewSuggestions.TabIndex = 35
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(660, 346)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Help"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtInfo)
        Me.Panel1.Controls.Add(Me.lblSupport)
        Me.Panel1.Controls.Add(Me.lblAppName)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 341)
        Me.Panel1.TabIndex = 0
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.Color.White
        Me.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInfo.Location = New System.Drawing.Point(21, 172)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(612, 145)
        Me.txtInfo.TabIndex = 4
        '
        'lblSupport
        '
        Me.lblSupport.AutoSize = True
        Me.lblSupport.Location = New System.Drawing.Point(18, 142)
        Me.lblSupport.Name = "lblSupport"
        Me.lblSupport.Size = New System.Drawing.Size(54, 13)
        Me.lblSupport.TabIndex = 3
        Me.lblSupport.TabStop = True
        Me.lblSupport.Text = "lblSupport"
        '
        'lblAppName
        '
        Me.lblAppName.AutoSize = True
        Me.lblAppName.Font = New System.Drawing.Font("Arial Black", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppName.Location = New System.Drawing.Point(10, 92)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(473, 45)
        Me.lblAppName.TabIndex = 1
        Me.lblAppName.Text = "Win Firewall Log Analyser"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Analysis.Resources2.z_diddy_64
        Me.PictureBox1.Location = New System.Drawing.Point(21, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(4, 380)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(71, 23)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Log files (.txt, .log)|*.txt;*.log"
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 406)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridViewServices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DataGridViewProtocols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DataGridViewSuggestions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLogName As System.Windows.Forms.TextBox
    Friend WithEvents cmdDetectLog As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkUseDNS As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkUseRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkProtoUDP As System.Windows.Forms.CheckBox
    Friend WithEvents chkProtoTCP As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkProtoICMP As System.Windows.Forms.CheckBox
    Friend WithEvents chkPathReceive As System.Windows.Forms.CheckBox
    Friend WithEvents chkPathSend As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkNetBIOS138 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNetBIOS137 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkDHCP As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveSplits As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rdoBrowseLog As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDetectLog As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewProtocols As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewServices As System.Windows.Forms.DataGridView
    Friend WithEvents chkActionDrop As System.Windows.Forms.CheckBox
    Friend WithEvents chkActionAllow As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkActionLost As System.Windows.Forms.CheckBox
    Friend WithEvents chkPathUnknown As System.Windows.Forms.CheckBox
    Friend WithEvents chkPathForward As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewSuggestions As System.Windows.Forms.DataGridView
End Class
