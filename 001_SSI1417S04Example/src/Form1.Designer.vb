<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public WithEvents CommandLesenSSI0 As System.Windows.Forms.Button
	Public WithEvents EditPositionSSI0 As System.Windows.Forms.TextBox
	Public WithEvents CheckMultipleReadSSI0 As System.Windows.Forms.CheckBox
	Public WithEvents CheckGraySSI0 As System.Windows.Forms.CheckBox
	Public WithEvents ComboResolutionSSI0 As System.Windows.Forms.ComboBox
	Public WithEvents EditMonoflopSSI0 As System.Windows.Forms.TextBox
	Public WithEvents Spinmonoflopssi0 As System.Windows.Forms.VScrollBar
	Public WithEvents CommandSetzenSSI0 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents FrameSSI0 As System.Windows.Forms.GroupBox
	Public WithEvents ButtonCancel As System.Windows.Forms.Button
	Public WithEvents EditSerialNumber As System.Windows.Forms.TextBox
	Public WithEvents EditNrCards As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents FrameKarte As System.Windows.Forms.GroupBox
	Public WithEvents EditPositionSSI1 As System.Windows.Forms.TextBox
	Public WithEvents CheckMultipleReadSSI1 As System.Windows.Forms.CheckBox
	Public WithEvents CheckGraySSI1 As System.Windows.Forms.CheckBox
	Public WithEvents ComboResolutionSSI1 As System.Windows.Forms.ComboBox
	Public WithEvents EditMonoflopSSI1 As System.Windows.Forms.TextBox
	Public WithEvents Spinmonoflopssi1 As System.Windows.Forms.VScrollBar
	Public WithEvents CommandLesenSSI1 As System.Windows.Forms.Button
	Public WithEvents CommandSetzenSSI1 As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents FrameSSI1 As System.Windows.Forms.GroupBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.FrameSSI0 = New System.Windows.Forms.GroupBox
		Me.CommandLesenSSI0 = New System.Windows.Forms.Button
		Me.EditPositionSSI0 = New System.Windows.Forms.TextBox
		Me.CheckMultipleReadSSI0 = New System.Windows.Forms.CheckBox
		Me.CheckGraySSI0 = New System.Windows.Forms.CheckBox
		Me.ComboResolutionSSI0 = New System.Windows.Forms.ComboBox
		Me.EditMonoflopSSI0 = New System.Windows.Forms.TextBox
		Me.Spinmonoflopssi0 = New System.Windows.Forms.VScrollBar
		Me.CommandSetzenSSI0 = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.ButtonCancel = New System.Windows.Forms.Button
		Me.FrameKarte = New System.Windows.Forms.GroupBox
		Me.EditSerialNumber = New System.Windows.Forms.TextBox
		Me.EditNrCards = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.FrameSSI1 = New System.Windows.Forms.GroupBox
		Me.EditPositionSSI1 = New System.Windows.Forms.TextBox
		Me.CheckMultipleReadSSI1 = New System.Windows.Forms.CheckBox
		Me.CheckGraySSI1 = New System.Windows.Forms.CheckBox
		Me.ComboResolutionSSI1 = New System.Windows.Forms.ComboBox
		Me.EditMonoflopSSI1 = New System.Windows.Forms.TextBox
		Me.Spinmonoflopssi1 = New System.Windows.Forms.VScrollBar
		Me.CommandLesenSSI1 = New System.Windows.Forms.Button
		Me.CommandSetzenSSI1 = New System.Windows.Forms.Button
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.FrameSSI0.SuspendLayout()
		Me.FrameKarte.SuspendLayout()
		Me.FrameSSI1.SuspendLayout()
		Me.SuspendLayout()
		'
		'FrameSSI0
		'
		Me.FrameSSI0.BackColor = System.Drawing.SystemColors.Control
		Me.FrameSSI0.Controls.Add(Me.CommandLesenSSI0)
		Me.FrameSSI0.Controls.Add(Me.EditPositionSSI0)
		Me.FrameSSI0.Controls.Add(Me.CheckMultipleReadSSI0)
		Me.FrameSSI0.Controls.Add(Me.CheckGraySSI0)
		Me.FrameSSI0.Controls.Add(Me.ComboResolutionSSI0)
		Me.FrameSSI0.Controls.Add(Me.EditMonoflopSSI0)
		Me.FrameSSI0.Controls.Add(Me.Spinmonoflopssi0)
		Me.FrameSSI0.Controls.Add(Me.CommandSetzenSSI0)
		Me.FrameSSI0.Controls.Add(Me.Label1)
		Me.FrameSSI0.Controls.Add(Me.Label2)
		Me.FrameSSI0.Controls.Add(Me.Label3)
		Me.FrameSSI0.Controls.Add(Me.Label4)
		Me.FrameSSI0.Controls.Add(Me.Label5)
		Me.FrameSSI0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameSSI0.Location = New System.Drawing.Point(8, 8)
		Me.FrameSSI0.Name = "FrameSSI0"
		Me.FrameSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSSI0.Size = New System.Drawing.Size(273, 169)
		Me.FrameSSI0.TabIndex = 33
		Me.FrameSSI0.TabStop = False
		Me.FrameSSI0.Text = " SSI0 "
		'
		'CommandLesenSSI0
		'
		Me.CommandLesenSSI0.BackColor = System.Drawing.SystemColors.Control
		Me.CommandLesenSSI0.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandLesenSSI0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandLesenSSI0.Location = New System.Drawing.Point(112, 32)
		Me.CommandLesenSSI0.Name = "CommandLesenSSI0"
		Me.CommandLesenSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandLesenSSI0.Size = New System.Drawing.Size(57, 19)
		Me.CommandLesenSSI0.TabIndex = 2
		Me.CommandLesenSSI0.Text = "Lesen"
		Me.CommandLesenSSI0.UseVisualStyleBackColor = False
		'
		'EditPositionSSI0
		'
		Me.EditPositionSSI0.AcceptsReturn = True
		Me.EditPositionSSI0.BackColor = System.Drawing.SystemColors.Window
		Me.EditPositionSSI0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditPositionSSI0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditPositionSSI0.Location = New System.Drawing.Point(16, 32)
		Me.EditPositionSSI0.MaxLength = 0
		Me.EditPositionSSI0.Name = "EditPositionSSI0"
		Me.EditPositionSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditPositionSSI0.Size = New System.Drawing.Size(89, 20)
		Me.EditPositionSSI0.TabIndex = 27
		Me.EditPositionSSI0.Text = "Text1"
		'
		'CheckMultipleReadSSI0
		'
		Me.CheckMultipleReadSSI0.BackColor = System.Drawing.SystemColors.Control
		Me.CheckMultipleReadSSI0.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckMultipleReadSSI0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckMultipleReadSSI0.Location = New System.Drawing.Point(16, 64)
		Me.CheckMultipleReadSSI0.Name = "CheckMultipleReadSSI0"
		Me.CheckMultipleReadSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckMultipleReadSSI0.Size = New System.Drawing.Size(129, 18)
		Me.CheckMultipleReadSSI0.TabIndex = 25
		Me.CheckMultipleReadSSI0.Text = "Mehrfachauslesung"
		Me.CheckMultipleReadSSI0.UseVisualStyleBackColor = False
		'
		'CheckGraySSI0
		'
		Me.CheckGraySSI0.BackColor = System.Drawing.SystemColors.Control
		Me.CheckGraySSI0.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckGraySSI0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckGraySSI0.Location = New System.Drawing.Point(16, 88)
		Me.CheckGraySSI0.Name = "CheckGraySSI0"
		Me.CheckGraySSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckGraySSI0.Size = New System.Drawing.Size(129, 17)
		Me.CheckGraySSI0.TabIndex = 24
		Me.CheckGraySSI0.Text = "Graycode"
		Me.CheckGraySSI0.UseVisualStyleBackColor = False
		'
		'ComboResolutionSSI0
		'
		Me.ComboResolutionSSI0.BackColor = System.Drawing.SystemColors.Window
		Me.ComboResolutionSSI0.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboResolutionSSI0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboResolutionSSI0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboResolutionSSI0.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
		Me.ComboResolutionSSI0.Location = New System.Drawing.Point(16, 136)
		Me.ComboResolutionSSI0.Name = "ComboResolutionSSI0"
		Me.ComboResolutionSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboResolutionSSI0.Size = New System.Drawing.Size(57, 21)
		Me.ComboResolutionSSI0.TabIndex = 23
		'
		'EditMonoflopSSI0
		'
		Me.EditMonoflopSSI0.AcceptsReturn = True
		Me.EditMonoflopSSI0.BackColor = System.Drawing.SystemColors.Window
		Me.EditMonoflopSSI0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditMonoflopSSI0.Enabled = False
		Me.EditMonoflopSSI0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditMonoflopSSI0.Location = New System.Drawing.Point(128, 136)
		Me.EditMonoflopSSI0.MaxLength = 0
		Me.EditMonoflopSSI0.Name = "EditMonoflopSSI0"
		Me.EditMonoflopSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditMonoflopSSI0.Size = New System.Drawing.Size(41, 20)
		Me.EditMonoflopSSI0.TabIndex = 22
		Me.EditMonoflopSSI0.Text = "Text1"
		'
		'Spinmonoflopssi0
		'
		Me.Spinmonoflopssi0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Spinmonoflopssi0.LargeChange = 1
		Me.Spinmonoflopssi0.Location = New System.Drawing.Point(168, 136)
		Me.Spinmonoflopssi0.Maximum = 62
		Me.Spinmonoflopssi0.Name = "Spinmonoflopssi0"
		Me.Spinmonoflopssi0.Size = New System.Drawing.Size(17, 17)
		Me.Spinmonoflopssi0.TabIndex = 21
		Me.Spinmonoflopssi0.TabStop = True
		Me.Spinmonoflopssi0.Value = 1
		'
		'CommandSetzenSSI0
		'
		Me.CommandSetzenSSI0.BackColor = System.Drawing.SystemColors.Control
		Me.CommandSetzenSSI0.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandSetzenSSI0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandSetzenSSI0.Location = New System.Drawing.Point(176, 32)
		Me.CommandSetzenSSI0.Name = "CommandSetzenSSI0"
		Me.CommandSetzenSSI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandSetzenSSI0.Size = New System.Drawing.Size(57, 19)
		Me.CommandSetzenSSI0.TabIndex = 3
		Me.CommandSetzenSSI0.Text = "Setzen"
		Me.CommandSetzenSSI0.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(113, 17)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Position"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 120)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(65, 17)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Auflösung"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(128, 120)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(73, 17)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Monoflopzeit"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(80, 136)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(25, 17)
		Me.Label4.TabIndex = 12
		Me.Label4.Text = "Bit"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(192, 136)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(73, 17)
		Me.Label5.TabIndex = 11
		Me.Label5.Text = "us"
		'
		'ButtonCancel
		'
		Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
		Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ButtonCancel.Location = New System.Drawing.Point(8, 248)
		Me.ButtonCancel.Name = "ButtonCancel"
		Me.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ButtonCancel.Size = New System.Drawing.Size(561, 25)
		Me.ButtonCancel.TabIndex = 8
		Me.ButtonCancel.Text = "&Beenden"
		Me.ButtonCancel.UseVisualStyleBackColor = False
		'
		'FrameKarte
		'
		Me.FrameKarte.BackColor = System.Drawing.SystemColors.Control
		Me.FrameKarte.Controls.Add(Me.EditSerialNumber)
		Me.FrameKarte.Controls.Add(Me.EditNrCards)
		Me.FrameKarte.Controls.Add(Me.Label12)
		Me.FrameKarte.Controls.Add(Me.Label11)
		Me.FrameKarte.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameKarte.Location = New System.Drawing.Point(8, 184)
		Me.FrameKarte.Name = "FrameKarte"
		Me.FrameKarte.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameKarte.Size = New System.Drawing.Size(561, 57)
		Me.FrameKarte.TabIndex = 16
		Me.FrameKarte.TabStop = False
		Me.FrameKarte.Text = " Karte "
		'
		'EditSerialNumber
		'
		Me.EditSerialNumber.AcceptsReturn = True
		Me.EditSerialNumber.BackColor = System.Drawing.SystemColors.Window
		Me.EditSerialNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditSerialNumber.Enabled = False
		Me.EditSerialNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditSerialNumber.Location = New System.Drawing.Point(464, 24)
		Me.EditSerialNumber.MaxLength = 0
		Me.EditSerialNumber.Name = "EditSerialNumber"
		Me.EditSerialNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditSerialNumber.Size = New System.Drawing.Size(81, 20)
		Me.EditSerialNumber.TabIndex = 19
		Me.EditSerialNumber.Text = "Text2"
		'
		'EditNrCards
		'
		Me.EditNrCards.AcceptsReturn = True
		Me.EditNrCards.BackColor = System.Drawing.SystemColors.Window
		Me.EditNrCards.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditNrCards.Enabled = False
		Me.EditNrCards.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditNrCards.Location = New System.Drawing.Point(151, 24)
		Me.EditNrCards.MaxLength = 0
		Me.EditNrCards.Name = "EditNrCards"
		Me.EditNrCards.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditNrCards.Size = New System.Drawing.Size(81, 20)
		Me.EditNrCards.TabIndex = 20
		Me.EditNrCards.Text = "Text2"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(285, 24)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(173, 20)
		Me.Label12.TabIndex = 18
		Me.Label12.Text = "Seriennummer aktueller Karte"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 24)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(137, 20)
		Me.Label11.TabIndex = 17
		Me.Label11.Text = "Anzahl installierter Karten"
		'
		'FrameSSI1
		'
		Me.FrameSSI1.BackColor = System.Drawing.SystemColors.Control
		Me.FrameSSI1.Controls.Add(Me.EditPositionSSI1)
		Me.FrameSSI1.Controls.Add(Me.CheckMultipleReadSSI1)
		Me.FrameSSI1.Controls.Add(Me.CheckGraySSI1)
		Me.FrameSSI1.Controls.Add(Me.ComboResolutionSSI1)
		Me.FrameSSI1.Controls.Add(Me.EditMonoflopSSI1)
		Me.FrameSSI1.Controls.Add(Me.Spinmonoflopssi1)
		Me.FrameSSI1.Controls.Add(Me.CommandLesenSSI1)
		Me.FrameSSI1.Controls.Add(Me.CommandSetzenSSI1)
		Me.FrameSSI1.Controls.Add(Me.Label6)
		Me.FrameSSI1.Controls.Add(Me.Label7)
		Me.FrameSSI1.Controls.Add(Me.Label8)
		Me.FrameSSI1.Controls.Add(Me.Label9)
		Me.FrameSSI1.Controls.Add(Me.Label10)
		Me.FrameSSI1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameSSI1.Location = New System.Drawing.Point(296, 8)
		Me.FrameSSI1.Name = "FrameSSI1"
		Me.FrameSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSSI1.Size = New System.Drawing.Size(273, 169)
		Me.FrameSSI1.TabIndex = 9
		Me.FrameSSI1.TabStop = False
		Me.FrameSSI1.Text = " SSI1 "
		'
		'EditPositionSSI1
		'
		Me.EditPositionSSI1.AcceptsReturn = True
		Me.EditPositionSSI1.BackColor = System.Drawing.SystemColors.Window
		Me.EditPositionSSI1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditPositionSSI1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditPositionSSI1.Location = New System.Drawing.Point(8, 32)
		Me.EditPositionSSI1.MaxLength = 0
		Me.EditPositionSSI1.Name = "EditPositionSSI1"
		Me.EditPositionSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditPositionSSI1.Size = New System.Drawing.Size(89, 20)
		Me.EditPositionSSI1.TabIndex = 1
		Me.EditPositionSSI1.Text = "Text1"
		'
		'CheckMultipleReadSSI1
		'
		Me.CheckMultipleReadSSI1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckMultipleReadSSI1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckMultipleReadSSI1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckMultipleReadSSI1.Location = New System.Drawing.Point(8, 64)
		Me.CheckMultipleReadSSI1.Name = "CheckMultipleReadSSI1"
		Me.CheckMultipleReadSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckMultipleReadSSI1.Size = New System.Drawing.Size(141, 18)
		Me.CheckMultipleReadSSI1.TabIndex = 4
		Me.CheckMultipleReadSSI1.Text = "Mehrfachauslesung"
		Me.CheckMultipleReadSSI1.UseVisualStyleBackColor = False
		'
		'CheckGraySSI1
		'
		Me.CheckGraySSI1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckGraySSI1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckGraySSI1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckGraySSI1.Location = New System.Drawing.Point(8, 88)
		Me.CheckGraySSI1.Name = "CheckGraySSI1"
		Me.CheckGraySSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckGraySSI1.Size = New System.Drawing.Size(129, 17)
		Me.CheckGraySSI1.TabIndex = 5
		Me.CheckGraySSI1.Text = "Graycode"
		Me.CheckGraySSI1.UseVisualStyleBackColor = False
		'
		'ComboResolutionSSI1
		'
		Me.ComboResolutionSSI1.BackColor = System.Drawing.SystemColors.Window
		Me.ComboResolutionSSI1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboResolutionSSI1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboResolutionSSI1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboResolutionSSI1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
		Me.ComboResolutionSSI1.Location = New System.Drawing.Point(16, 136)
		Me.ComboResolutionSSI1.Name = "ComboResolutionSSI1"
		Me.ComboResolutionSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboResolutionSSI1.Size = New System.Drawing.Size(57, 21)
		Me.ComboResolutionSSI1.TabIndex = 6
		'
		'EditMonoflopSSI1
		'
		Me.EditMonoflopSSI1.AcceptsReturn = True
		Me.EditMonoflopSSI1.BackColor = System.Drawing.SystemColors.Window
		Me.EditMonoflopSSI1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditMonoflopSSI1.Enabled = False
		Me.EditMonoflopSSI1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditMonoflopSSI1.Location = New System.Drawing.Point(128, 136)
		Me.EditMonoflopSSI1.MaxLength = 0
		Me.EditMonoflopSSI1.Name = "EditMonoflopSSI1"
		Me.EditMonoflopSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditMonoflopSSI1.Size = New System.Drawing.Size(41, 20)
		Me.EditMonoflopSSI1.TabIndex = 10
		Me.EditMonoflopSSI1.Text = "Text1"
		'
		'Spinmonoflopssi1
		'
		Me.Spinmonoflopssi1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Spinmonoflopssi1.LargeChange = 1
		Me.Spinmonoflopssi1.Location = New System.Drawing.Point(168, 136)
		Me.Spinmonoflopssi1.Maximum = 62
		Me.Spinmonoflopssi1.Name = "Spinmonoflopssi1"
		Me.Spinmonoflopssi1.Size = New System.Drawing.Size(17, 17)
		Me.Spinmonoflopssi1.TabIndex = 7
		Me.Spinmonoflopssi1.TabStop = True
		Me.Spinmonoflopssi1.Value = 1
		'
		'CommandLesenSSI1
		'
		Me.CommandLesenSSI1.BackColor = System.Drawing.SystemColors.Control
		Me.CommandLesenSSI1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandLesenSSI1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandLesenSSI1.Location = New System.Drawing.Point(104, 32)
		Me.CommandLesenSSI1.Name = "CommandLesenSSI1"
		Me.CommandLesenSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandLesenSSI1.Size = New System.Drawing.Size(57, 19)
		Me.CommandLesenSSI1.TabIndex = 26
		Me.CommandLesenSSI1.Text = "Lesen"
		Me.CommandLesenSSI1.UseVisualStyleBackColor = False
		'
		'CommandSetzenSSI1
		'
		Me.CommandSetzenSSI1.BackColor = System.Drawing.SystemColors.Control
		Me.CommandSetzenSSI1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandSetzenSSI1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandSetzenSSI1.Location = New System.Drawing.Point(168, 32)
		Me.CommandSetzenSSI1.Name = "CommandSetzenSSI1"
		Me.CommandSetzenSSI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandSetzenSSI1.Size = New System.Drawing.Size(57, 19)
		Me.CommandSetzenSSI1.TabIndex = 0
		Me.CommandSetzenSSI1.Text = "Setzen"
		Me.CommandSetzenSSI1.UseVisualStyleBackColor = False
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(80, 136)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(25, 17)
		Me.Label6.TabIndex = 29
		Me.Label6.Text = "Bit"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(113, 17)
		Me.Label7.TabIndex = 32
		Me.Label7.Text = "Position"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(16, 120)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(65, 17)
		Me.Label8.TabIndex = 31
		Me.Label8.Text = "Auflösung"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(128, 120)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(73, 17)
		Me.Label9.TabIndex = 30
		Me.Label9.Text = "Monoflopzeit"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(192, 136)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(73, 17)
		Me.Label10.TabIndex = 28
		Me.Label10.Text = "us"
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(584, 287)
		Me.ControlBox = False
		Me.Controls.Add(Me.FrameSSI0)
		Me.Controls.Add(Me.ButtonCancel)
		Me.Controls.Add(Me.FrameKarte)
		Me.Controls.Add(Me.FrameSSI1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "SSI 1417-S04 Beispiel"
		Me.FrameSSI0.ResumeLayout(False)
		Me.FrameSSI0.PerformLayout()
		Me.FrameKarte.ResumeLayout(False)
		Me.FrameKarte.PerformLayout()
		Me.FrameSSI1.ResumeLayout(False)
		Me.FrameSSI1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
End Class
