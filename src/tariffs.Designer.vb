Option Strict Off
Option Explicit On

Partial Public Class tariffs
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents chkdontCountErrTime As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents lbTimeCost As System.Windows.Forms.TextBox
	Friend WithEvents lbTxtTimeCost As System.Windows.Forms.Label
	Friend WithEvents lbTxtTimeTarifInterval0 As System.Windows.Forms.Label
    Friend WithEvents nudRewarnInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbTimeTarifInterval As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents lbInCost As System.Windows.Forms.TextBox
    Friend WithEvents nudShowWarnTime As System.Windows.Forms.NumericUpDown
	Friend WithEvents lbTxtInCost As System.Windows.Forms.Label
	Friend WithEvents lbTxtOutCost As System.Windows.Forms.Label
	Friend WithEvents lbOutCost As System.Windows.Forms.TextBox
	Friend WithEvents lbSummWarning As System.Windows.Forms.TextBox
	Friend WithEvents chkSeparate As System.Windows.Forms.CheckBox
	Friend WithEvents lbTxtPacketSize As System.Windows.Forms.Label
	Friend WithEvents lbInPacketSize As System.Windows.Forms.TextBox
	Friend WithEvents lbOutPacketSize As System.Windows.Forms.TextBox
	Friend WithEvents chkAllowWarnings As System.Windows.Forms.CheckBox
	Friend WithEvents lbInKb As System.Windows.Forms.Label
	Friend WithEvents lbOutKb As System.Windows.Forms.Label
	Friend WithEvents grWarnings As System.Windows.Forms.GroupBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lbTxtSum As System.Windows.Forms.Label
	Friend WithEvents lbTxtInterval As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbTxtInterval2 As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(tariffs))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lbInCost = New System.Windows.Forms.TextBox
        Me.lbTxtInCost = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbOutKb = New System.Windows.Forms.Label
        Me.lbOutPacketSize = New System.Windows.Forms.TextBox
        Me.lbInKb = New System.Windows.Forms.Label
        Me.lbTxtPacketSize = New System.Windows.Forms.Label
        Me.lbInPacketSize = New System.Windows.Forms.TextBox
        Me.lbOutCost = New System.Windows.Forms.TextBox
        Me.lbTxtOutCost = New System.Windows.Forms.Label
        Me.chkSeparate = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkdontCountErrTime = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbTimeTarifInterval = New System.Windows.Forms.TextBox
        Me.lbTxtTimeTarifInterval0 = New System.Windows.Forms.Label
        Me.lbTxtTimeCost = New System.Windows.Forms.Label
        Me.lbTimeCost = New System.Windows.Forms.TextBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAllowWarnings = New System.Windows.Forms.CheckBox
        Me.nudRewarnInterval = New System.Windows.Forms.NumericUpDown
        Me.grWarnings = New System.Windows.Forms.GroupBox
        Me.lbTxtInterval2 = New System.Windows.Forms.Label
        Me.nudShowWarnTime = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbTxtInterval = New System.Windows.Forms.Label
        Me.lbSummWarning = New System.Windows.Forms.TextBox
        Me.lbTxtSum = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudRewarnInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grWarnings.SuspendLayout()
        CType(Me.nudShowWarnTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(320, 384)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Отмена"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(240, 384)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'lbInCost
        '
        Me.lbInCost.Location = New System.Drawing.Point(216, 46)
        Me.lbInCost.MaxLength = 10
        Me.lbInCost.Name = "lbInCost"
        Me.lbInCost.Size = New System.Drawing.Size(40, 21)
        Me.lbInCost.TabIndex = 3
        Me.lbInCost.Text = "0"
        '
        'lbTxtInCost
        '
        Me.lbTxtInCost.Location = New System.Drawing.Point(8, 48)
        Me.lbTxtInCost.Name = "lbTxtInCost"
        Me.lbTxtInCost.Size = New System.Drawing.Size(208, 16)
        Me.lbTxtInCost.TabIndex = 3
        Me.lbTxtInCost.Text = "Стоимость мегабайта"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbOutKb, Me.lbOutPacketSize, Me.lbInKb, Me.lbTxtPacketSize, Me.lbInPacketSize, Me.lbOutCost, Me.lbTxtOutCost, Me.chkSeparate, Me.lbTxtInCost, Me.lbInCost})
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 152)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Тарификация трафика"
        '
        'lbOutKb
        '
        Me.lbOutKb.Location = New System.Drawing.Point(312, 120)
        Me.lbOutKb.Name = "lbOutKb"
        Me.lbOutKb.Size = New System.Drawing.Size(24, 16)
        Me.lbOutKb.TabIndex = 6
        Me.lbOutKb.Text = "Kb"
        Me.lbOutKb.Visible = False
        '
        'lbOutPacketSize
        '
        Me.lbOutPacketSize.Location = New System.Drawing.Point(280, 118)
        Me.lbOutPacketSize.Name = "lbOutPacketSize"
        Me.lbOutPacketSize.Size = New System.Drawing.Size(32, 21)
        Me.lbOutPacketSize.TabIndex = 6
        Me.lbOutPacketSize.Text = "0"
        Me.lbOutPacketSize.Visible = False
        '
        'lbInKb
        '
        Me.lbInKb.Location = New System.Drawing.Point(248, 120)
        Me.lbInKb.Name = "lbInKb"
        Me.lbInKb.Size = New System.Drawing.Size(24, 16)
        Me.lbInKb.TabIndex = 6
        Me.lbInKb.Text = "Kb"
        '
        'lbTxtPacketSize
        '
        Me.lbTxtPacketSize.Location = New System.Drawing.Point(8, 120)
        Me.lbTxtPacketSize.Name = "lbTxtPacketSize"
        Me.lbTxtPacketSize.Size = New System.Drawing.Size(208, 16)
        Me.lbTxtPacketSize.TabIndex = 5
        Me.lbTxtPacketSize.Text = "Размер тарифицируемого пакета"
        '
        'lbInPacketSize
        '
        Me.lbInPacketSize.Location = New System.Drawing.Point(216, 118)
        Me.lbInPacketSize.Name = "lbInPacketSize"
        Me.lbInPacketSize.Size = New System.Drawing.Size(32, 21)
        Me.lbInPacketSize.TabIndex = 5
        Me.lbInPacketSize.Text = "0"
        '
        'lbOutCost
        '
        Me.lbOutCost.Enabled = False
        Me.lbOutCost.Location = New System.Drawing.Point(216, 82)
        Me.lbOutCost.MaxLength = 10
        Me.lbOutCost.Name = "lbOutCost"
        Me.lbOutCost.Size = New System.Drawing.Size(40, 21)
        Me.lbOutCost.TabIndex = 4
        Me.lbOutCost.Text = "0"
        '
        'lbTxtOutCost
        '
        Me.lbTxtOutCost.Enabled = False
        Me.lbTxtOutCost.Location = New System.Drawing.Point(8, 84)
        Me.lbTxtOutCost.Name = "lbTxtOutCost"
        Me.lbTxtOutCost.Size = New System.Drawing.Size(208, 16)
        Me.lbTxtOutCost.TabIndex = 4
        Me.lbTxtOutCost.Text = "Стоимость исходящего мегабайта"
        '
        'chkSeparate
        '
        Me.chkSeparate.Checked = True
        Me.chkSeparate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSeparate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSeparate.Location = New System.Drawing.Point(8, 16)
        Me.chkSeparate.Name = "chkSeparate"
        Me.chkSeparate.Size = New System.Drawing.Size(360, 16)
        Me.chkSeparate.TabIndex = 2
        Me.chkSeparate.Text = "тарифицировать входящий и исходящий трафик одинаково"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkdontCountErrTime, Me.Label2, Me.lbTimeTarifInterval, Me.lbTxtTimeTarifInterval0, Me.lbTxtTimeCost, Me.lbTimeCost})
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 88)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Тарификация времени"
        '
        'chkdontCountErrTime
        '
        Me.chkdontCountErrTime.Checked = True
        Me.chkdontCountErrTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdontCountErrTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkdontCountErrTime.Location = New System.Drawing.Point(216, 20)
        Me.chkdontCountErrTime.Name = "chkdontCountErrTime"
        Me.chkdontCountErrTime.Size = New System.Drawing.Size(160, 24)
        Me.chkdontCountErrTime.TabIndex = 9
        Me.chkdontCountErrTime.Text = "Не учитывать при ошибке"
        Me.ToolTip.SetToolTip(Me.chkdontCountErrTime, "Не учитывать время при отстутствии соединения")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(184, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "сек."
        '
        'lbTimeTarifInterval
        '
        Me.lbTimeTarifInterval.Enabled = False
        Me.lbTimeTarifInterval.Location = New System.Drawing.Point(152, 54)
        Me.lbTimeTarifInterval.MaxLength = 10
        Me.lbTimeTarifInterval.Name = "lbTimeTarifInterval"
        Me.lbTimeTarifInterval.Size = New System.Drawing.Size(32, 21)
        Me.lbTimeTarifInterval.TabIndex = 8
        Me.lbTimeTarifInterval.Text = "1"
        '
        'lbTxtTimeTarifInterval0
        '
        Me.lbTxtTimeTarifInterval0.Location = New System.Drawing.Point(8, 56)
        Me.lbTxtTimeTarifInterval0.Name = "lbTxtTimeTarifInterval0"
        Me.lbTxtTimeTarifInterval0.Size = New System.Drawing.Size(144, 16)
        Me.lbTxtTimeTarifInterval0.TabIndex = 8
        Me.lbTxtTimeTarifInterval0.Text = "Интервал тарификации"
        '
        'lbTxtTimeCost
        '
        Me.lbTxtTimeCost.Location = New System.Drawing.Point(8, 24)
        Me.lbTxtTimeCost.Name = "lbTxtTimeCost"
        Me.lbTxtTimeCost.Size = New System.Drawing.Size(120, 16)
        Me.lbTxtTimeCost.TabIndex = 7
        Me.lbTxtTimeCost.Text = "Стоимость часа"
        '
        'lbTimeCost
        '
        Me.lbTimeCost.Location = New System.Drawing.Point(152, 22)
        Me.lbTimeCost.MaxLength = 10
        Me.lbTimeCost.Name = "lbTimeCost"
        Me.lbTimeCost.Size = New System.Drawing.Size(40, 21)
        Me.lbTimeCost.TabIndex = 7
        Me.lbTimeCost.Text = "0"
        '
        'chkAllowWarnings
        '
        Me.chkAllowWarnings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAllowWarnings.Location = New System.Drawing.Point(8, 16)
        Me.chkAllowWarnings.Name = "chkAllowWarnings"
        Me.chkAllowWarnings.Size = New System.Drawing.Size(168, 24)
        Me.chkAllowWarnings.TabIndex = 9
        Me.chkAllowWarnings.Text = "Включить предупреждения"
        Me.ToolTip.SetToolTip(Me.chkAllowWarnings, "Отключает все предупреждения.")
        '
        'nudRewarnInterval
        '
        Me.nudRewarnInterval.Location = New System.Drawing.Point(200, 96)
        Me.nudRewarnInterval.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudRewarnInterval.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRewarnInterval.Name = "nudRewarnInterval"
        Me.nudRewarnInterval.Size = New System.Drawing.Size(40, 21)
        Me.nudRewarnInterval.TabIndex = 13
        Me.ToolTip.SetToolTip(Me.nudRewarnInterval, "Интервал в секундах, через который повторять показ предупреждения.")
        Me.nudRewarnInterval.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'grWarnings
        '
        Me.grWarnings.Controls.AddRange(New System.Windows.Forms.Control() {Me.nudRewarnInterval, Me.lbTxtInterval2, Me.nudShowWarnTime, Me.Label4, Me.Label3, Me.lbTxtInterval, Me.chkAllowWarnings, Me.lbSummWarning, Me.lbTxtSum, Me.Label1})
        Me.grWarnings.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grWarnings.Location = New System.Drawing.Point(9, 240)
        Me.grWarnings.Name = "grWarnings"
        Me.grWarnings.Size = New System.Drawing.Size(384, 136)
        Me.grWarnings.TabIndex = 9
        Me.grWarnings.TabStop = False
        Me.grWarnings.Text = "Предупреждения"
        '
        'lbTxtInterval2
        '
        Me.lbTxtInterval2.Location = New System.Drawing.Point(240, 96)
        Me.lbTxtInterval2.Name = "lbTxtInterval2"
        Me.lbTxtInterval2.Size = New System.Drawing.Size(24, 16)
        Me.lbTxtInterval2.TabIndex = 11
        Me.lbTxtInterval2.Text = "сек."
        '
        'nudShowWarnTime
        '
        Me.nudShowWarnTime.DecimalPlaces = 1
        Me.nudShowWarnTime.Enabled = False
        Me.nudShowWarnTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudShowWarnTime.Location = New System.Drawing.Point(200, 70)
        Me.nudShowWarnTime.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudShowWarnTime.Minimum = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudShowWarnTime.Name = "nudShowWarnTime"
        Me.nudShowWarnTime.Size = New System.Drawing.Size(40, 21)
        Me.nudShowWarnTime.TabIndex = 12
        Me.nudShowWarnTime.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(240, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "сек."
        '
        'Label3
        '
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Показывать предупреждение"
        '
        'lbTxtInterval
        '
        Me.lbTxtInterval.Location = New System.Drawing.Point(8, 96)
        Me.lbTxtInterval.Name = "lbTxtInterval"
        Me.lbTxtInterval.Size = New System.Drawing.Size(192, 16)
        Me.lbTxtInterval.TabIndex = 11
        Me.lbTxtInterval.Text = "Интервал показа предупреждения"
        '
        'lbSummWarning
        '
        Me.lbSummWarning.Location = New System.Drawing.Point(200, 43)
        Me.lbSummWarning.Name = "lbSummWarning"
        Me.lbSummWarning.Size = New System.Drawing.Size(40, 21)
        Me.lbSummWarning.TabIndex = 10
        Me.lbSummWarning.Text = "1"
        '
        'lbTxtSum
        '
        Me.lbTxtSum.Location = New System.Drawing.Point(8, 45)
        Me.lbTxtSum.Name = "lbTxtSum"
        Me.lbTxtSum.Size = New System.Drawing.Size(192, 16)
        Me.lbTxtSum.TabIndex = 10
        Me.lbTxtSum.Text = "Предупреждать если сумма больше"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(256, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "В стадии реализации"
        Me.Label1.Visible = False
        '
        'tariffs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(402, 421)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grWarnings, Me.GroupBox2, Me.GroupBox1, Me.btnOK, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tariffs"
        Me.ShowInTaskbar = False
        Me.Text = "Параметры"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudRewarnInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grWarnings.ResumeLayout(False)
        CType(Me.nudShowWarnTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
