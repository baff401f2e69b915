<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormViewDetect
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormViewDetect))
        Me.TimerPlayOver = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMatLab = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxPicture = New System.Windows.Forms.GroupBox
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer
        Me.LabelPercent_9 = New System.Windows.Forms.Label
        Me.LabelPercent_8 = New System.Windows.Forms.Label
        Me.LabelPercent_7 = New System.Windows.Forms.Label
        Me.LabelPercent_6 = New System.Windows.Forms.Label
        Me.LabelPercent_5 = New System.Windows.Forms.Label
        Me.LabelPercent_4 = New System.Windows.Forms.Label
        Me.LabelPercent_3 = New System.Windows.Forms.Label
        Me.LabelPercent_2 = New System.Windows.Forms.Label
        Me.LabelPercent_1 = New System.Windows.Forms.Label
        Me.LabelPercent_0 = New System.Windows.Forms.Label
        Me.PictureTip_9 = New System.Windows.Forms.PictureBox
        Me.PictureTip_8 = New System.Windows.Forms.PictureBox
        Me.PictureTip_7 = New System.Windows.Forms.PictureBox
        Me.PictureTip_6 = New System.Windows.Forms.PictureBox
        Me.PictureTip_5 = New System.Windows.Forms.PictureBox
        Me.PictureTip_4 = New System.Windows.Forms.PictureBox
        Me.PictureTip_3 = New System.Windows.Forms.PictureBox
        Me.PictureTip_2 = New System.Windows.Forms.PictureBox
        Me.PictureTip_1 = New System.Windows.Forms.PictureBox
        Me.PictureTip_0 = New System.Windows.Forms.PictureBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.LabelZB_4 = New System.Windows.Forms.Label
        Me.LabelZB_3 = New System.Windows.Forms.Label
        Me.LabelZB_2 = New System.Windows.Forms.Label
        Me.LabelZB_1 = New System.Windows.Forms.Label
        Me.LabelZB_0 = New System.Windows.Forms.Label
        Me.LabelNo_10 = New System.Windows.Forms.Label
        Me.LabelNo_09 = New System.Windows.Forms.Label
        Me.LabelNo_08 = New System.Windows.Forms.Label
        Me.LabelNo_07 = New System.Windows.Forms.Label
        Me.LabelNo_06 = New System.Windows.Forms.Label
        Me.LabelNo_05 = New System.Windows.Forms.Label
        Me.LabelNo_04 = New System.Windows.Forms.Label
        Me.LabelNo_03 = New System.Windows.Forms.Label
        Me.LabelNO_02 = New System.Windows.Forms.Label
        Me.LabelNo_01 = New System.Windows.Forms.Label
        Me.LabelNo_00 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBoxDelay = New System.Windows.Forms.ComboBox
        Me.LabelDelay = New System.Windows.Forms.Label
        Me.CheckBoxSpectrum = New System.Windows.Forms.CheckBox
        Me.ButtonRight = New System.Windows.Forms.Button
        Me.ButtonLeft = New System.Windows.Forms.Button
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.GroupBoxPicture.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureTip_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerPlayOver
        '
        '
        'TimerMatLab
        '
        Me.TimerMatLab.Interval = 1000
        '
        'GroupBoxPicture
        '
        Me.GroupBoxPicture.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_9)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_8)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_7)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_6)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_5)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_4)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_3)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_2)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_1)
        Me.GroupBoxPicture.Controls.Add(Me.LabelPercent_0)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_9)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_8)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_7)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_6)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_5)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_4)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_3)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_2)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_1)
        Me.GroupBoxPicture.Controls.Add(Me.PictureTip_0)
        Me.GroupBoxPicture.Controls.Add(Me.ListBox1)
        Me.GroupBoxPicture.Controls.Add(Me.LabelZB_4)
        Me.GroupBoxPicture.Controls.Add(Me.LabelZB_3)
        Me.GroupBoxPicture.Controls.Add(Me.LabelZB_2)
        Me.GroupBoxPicture.Controls.Add(Me.LabelZB_1)
        Me.GroupBoxPicture.Controls.Add(Me.LabelZB_0)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_10)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_09)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_08)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_07)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_06)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_05)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_04)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_03)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNO_02)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_01)
        Me.GroupBoxPicture.Controls.Add(Me.LabelNo_00)
        Me.GroupBoxPicture.Controls.Add(Me.PictureBox1)
        Me.GroupBoxPicture.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxPicture.Name = "GroupBoxPicture"
        Me.GroupBoxPicture.Size = New System.Drawing.Size(958, 354)
        Me.GroupBoxPicture.TabIndex = 45
        Me.GroupBoxPicture.TabStop = False
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(152, 139)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(636, 199)
        Me.AxWindowsMediaPlayer1.TabIndex = 70
        Me.AxWindowsMediaPlayer1.Visible = False
        '
        'LabelPercent_9
        '
        Me.LabelPercent_9.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_9.Location = New System.Drawing.Point(889, 320)
        Me.LabelPercent_9.Name = "LabelPercent_9"
        Me.LabelPercent_9.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_9.TabIndex = 80
        Me.LabelPercent_9.Text = "100%"
        Me.LabelPercent_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_8
        '
        Me.LabelPercent_8.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_8.Location = New System.Drawing.Point(838, 320)
        Me.LabelPercent_8.Name = "LabelPercent_8"
        Me.LabelPercent_8.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_8.TabIndex = 79
        Me.LabelPercent_8.Text = "100%"
        Me.LabelPercent_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_7
        '
        Me.LabelPercent_7.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_7.Location = New System.Drawing.Point(787, 320)
        Me.LabelPercent_7.Name = "LabelPercent_7"
        Me.LabelPercent_7.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_7.TabIndex = 78
        Me.LabelPercent_7.Text = "100%"
        Me.LabelPercent_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_6
        '
        Me.LabelPercent_6.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_6.Location = New System.Drawing.Point(736, 320)
        Me.LabelPercent_6.Name = "LabelPercent_6"
        Me.LabelPercent_6.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_6.TabIndex = 77
        Me.LabelPercent_6.Text = "100%"
        Me.LabelPercent_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_5
        '
        Me.LabelPercent_5.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_5.Location = New System.Drawing.Point(685, 320)
        Me.LabelPercent_5.Name = "LabelPercent_5"
        Me.LabelPercent_5.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_5.TabIndex = 76
        Me.LabelPercent_5.Text = "100%"
        Me.LabelPercent_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_4
        '
        Me.LabelPercent_4.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_4.Location = New System.Drawing.Point(634, 320)
        Me.LabelPercent_4.Name = "LabelPercent_4"
        Me.LabelPercent_4.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_4.TabIndex = 75
        Me.LabelPercent_4.Text = "100%"
        Me.LabelPercent_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_3
        '
        Me.LabelPercent_3.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_3.Location = New System.Drawing.Point(583, 320)
        Me.LabelPercent_3.Name = "LabelPercent_3"
        Me.LabelPercent_3.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_3.TabIndex = 74
        Me.LabelPercent_3.Text = "100%"
        Me.LabelPercent_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_2
        '
        Me.LabelPercent_2.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_2.Location = New System.Drawing.Point(532, 320)
        Me.LabelPercent_2.Name = "LabelPercent_2"
        Me.LabelPercent_2.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_2.TabIndex = 73
        Me.LabelPercent_2.Text = "100%"
        Me.LabelPercent_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_1
        '
        Me.LabelPercent_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelPercent_1.Location = New System.Drawing.Point(481, 320)
        Me.LabelPercent_1.Name = "LabelPercent_1"
        Me.LabelPercent_1.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_1.TabIndex = 72
        Me.LabelPercent_1.Text = "100%"
        Me.LabelPercent_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPercent_0
        '
        Me.LabelPercent_0.ForeColor = System.Drawing.Color.Green
        Me.LabelPercent_0.Location = New System.Drawing.Point(430, 320)
        Me.LabelPercent_0.Name = "LabelPercent_0"
        Me.LabelPercent_0.Size = New System.Drawing.Size(51, 20)
        Me.LabelPercent_0.TabIndex = 71
        Me.LabelPercent_0.Text = "100%"
        Me.LabelPercent_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureTip_9
        '
        Me.PictureTip_9.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_9.Location = New System.Drawing.Point(895, 61)
        Me.PictureTip_9.Name = "PictureTip_9"
        Me.PictureTip_9.Size = New System.Drawing.Size(40, 256)
        Me.PictureTip_9.TabIndex = 69
        Me.PictureTip_9.TabStop = False
        Me.PictureTip_9.Visible = False
        '
        'PictureTip_8
        '
        Me.PictureTip_8.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_8.Location = New System.Drawing.Point(844, 257)
        Me.PictureTip_8.Name = "PictureTip_8"
        Me.PictureTip_8.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_8.TabIndex = 68
        Me.PictureTip_8.TabStop = False
        Me.PictureTip_8.Visible = False
        '
        'PictureTip_7
        '
        Me.PictureTip_7.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_7.Location = New System.Drawing.Point(793, 257)
        Me.PictureTip_7.Name = "PictureTip_7"
        Me.PictureTip_7.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_7.TabIndex = 67
        Me.PictureTip_7.TabStop = False
        Me.PictureTip_7.Visible = False
        '
        'PictureTip_6
        '
        Me.PictureTip_6.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_6.Location = New System.Drawing.Point(742, 257)
        Me.PictureTip_6.Name = "PictureTip_6"
        Me.PictureTip_6.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_6.TabIndex = 66
        Me.PictureTip_6.TabStop = False
        Me.PictureTip_6.Visible = False
        '
        'PictureTip_5
        '
        Me.PictureTip_5.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_5.Location = New System.Drawing.Point(691, 257)
        Me.PictureTip_5.Name = "PictureTip_5"
        Me.PictureTip_5.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_5.TabIndex = 65
        Me.PictureTip_5.TabStop = False
        Me.PictureTip_5.Visible = False
        '
        'PictureTip_4
        '
        Me.PictureTip_4.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_4.Location = New System.Drawing.Point(640, 257)
        Me.PictureTip_4.Name = "PictureTip_4"
        Me.PictureTip_4.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_4.TabIndex = 64
        Me.PictureTip_4.TabStop = False
        Me.PictureTip_4.Visible = False
        '
        'PictureTip_3
        '
        Me.PictureTip_3.BackColor = System.Drawing.Color.Green
        Me.PictureTip_3.Location = New System.Drawing.Point(589, 257)
        Me.PictureTip_3.Name = "PictureTip_3"
        Me.PictureTip_3.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_3.TabIndex = 63
        Me.PictureTip_3.TabStop = False
        Me.PictureTip_3.Visible = False
        '
        'PictureTip_2
        '
        Me.PictureTip_2.BackColor = System.Drawing.Color.Red
        Me.PictureTip_2.Location = New System.Drawing.Point(538, 257)
        Me.PictureTip_2.Name = "PictureTip_2"
        Me.PictureTip_2.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_2.TabIndex = 62
        Me.PictureTip_2.TabStop = False
        Me.PictureTip_2.Visible = False
        '
        'PictureTip_1
        '
        Me.PictureTip_1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.PictureTip_1.BackColor = System.Drawing.Color.Yellow
        Me.PictureTip_1.Location = New System.Drawing.Point(487, 257)
        Me.PictureTip_1.Name = "PictureTip_1"
        Me.PictureTip_1.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_1.TabIndex = 61
        Me.PictureTip_1.TabStop = False
        Me.PictureTip_1.Visible = False
        '
        'PictureTip_0
        '
        Me.PictureTip_0.BackColor = System.Drawing.Color.Lime
        Me.PictureTip_0.Location = New System.Drawing.Point(436, 257)
        Me.PictureTip_0.Name = "PictureTip_0"
        Me.PictureTip_0.Size = New System.Drawing.Size(40, 60)
        Me.PictureTip_0.TabIndex = 60
        Me.PictureTip_0.TabStop = False
        Me.PictureTip_0.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(13, 25)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(346, 304)
        Me.ListBox1.TabIndex = 59
        '
        'LabelZB_4
        '
        Me.LabelZB_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelZB_4.Location = New System.Drawing.Point(376, 61)
        Me.LabelZB_4.Name = "LabelZB_4"
        Me.LabelZB_4.Size = New System.Drawing.Size(50, 18)
        Me.LabelZB_4.TabIndex = 58
        Me.LabelZB_4.Text = "100%"
        Me.LabelZB_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelZB_3
        '
        Me.LabelZB_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelZB_3.Location = New System.Drawing.Point(376, 118)
        Me.LabelZB_3.Name = "LabelZB_3"
        Me.LabelZB_3.Size = New System.Drawing.Size(50, 18)
        Me.LabelZB_3.TabIndex = 57
        Me.LabelZB_3.Text = "75%"
        Me.LabelZB_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelZB_2
        '
        Me.LabelZB_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelZB_2.Location = New System.Drawing.Point(376, 181)
        Me.LabelZB_2.Name = "LabelZB_2"
        Me.LabelZB_2.Size = New System.Drawing.Size(50, 18)
        Me.LabelZB_2.TabIndex = 56
        Me.LabelZB_2.Text = "50%"
        Me.LabelZB_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelZB_1
        '
        Me.LabelZB_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelZB_1.Location = New System.Drawing.Point(376, 245)
        Me.LabelZB_1.Name = "LabelZB_1"
        Me.LabelZB_1.Size = New System.Drawing.Size(50, 18)
        Me.LabelZB_1.TabIndex = 55
        Me.LabelZB_1.Text = "25%"
        Me.LabelZB_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelZB_0
        '
        Me.LabelZB_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelZB_0.Location = New System.Drawing.Point(376, 299)
        Me.LabelZB_0.Name = "LabelZB_0"
        Me.LabelZB_0.Size = New System.Drawing.Size(50, 18)
        Me.LabelZB_0.TabIndex = 54
        Me.LabelZB_0.Text = "0%"
        Me.LabelZB_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelNo_10
        '
        Me.LabelNo_10.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_10.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_10.Location = New System.Drawing.Point(890, 24)
        Me.LabelNo_10.Name = "LabelNo_10"
        Me.LabelNo_10.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_10.TabIndex = 53
        Me.LabelNo_10.Text = "10"
        Me.LabelNo_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_09
        '
        Me.LabelNo_09.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_09.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_09.Location = New System.Drawing.Point(839, 24)
        Me.LabelNo_09.Name = "LabelNo_09"
        Me.LabelNo_09.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_09.TabIndex = 52
        Me.LabelNo_09.Text = "9"
        Me.LabelNo_09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_08
        '
        Me.LabelNo_08.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_08.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_08.Location = New System.Drawing.Point(788, 24)
        Me.LabelNo_08.Name = "LabelNo_08"
        Me.LabelNo_08.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_08.TabIndex = 51
        Me.LabelNo_08.Text = "8"
        Me.LabelNo_08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_07
        '
        Me.LabelNo_07.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_07.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_07.Location = New System.Drawing.Point(737, 24)
        Me.LabelNo_07.Name = "LabelNo_07"
        Me.LabelNo_07.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_07.TabIndex = 50
        Me.LabelNo_07.Text = "7"
        Me.LabelNo_07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_06
        '
        Me.LabelNo_06.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_06.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_06.Location = New System.Drawing.Point(686, 24)
        Me.LabelNo_06.Name = "LabelNo_06"
        Me.LabelNo_06.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_06.TabIndex = 49
        Me.LabelNo_06.Text = "6"
        Me.LabelNo_06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_05
        '
        Me.LabelNo_05.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_05.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_05.Location = New System.Drawing.Point(635, 24)
        Me.LabelNo_05.Name = "LabelNo_05"
        Me.LabelNo_05.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_05.TabIndex = 48
        Me.LabelNo_05.Text = "5"
        Me.LabelNo_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_04
        '
        Me.LabelNo_04.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_04.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_04.Location = New System.Drawing.Point(584, 24)
        Me.LabelNo_04.Name = "LabelNo_04"
        Me.LabelNo_04.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_04.TabIndex = 47
        Me.LabelNo_04.Text = "4"
        Me.LabelNo_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_03
        '
        Me.LabelNo_03.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_03.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_03.Location = New System.Drawing.Point(533, 24)
        Me.LabelNo_03.Name = "LabelNo_03"
        Me.LabelNo_03.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_03.TabIndex = 46
        Me.LabelNo_03.Text = "3"
        Me.LabelNo_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNO_02
        '
        Me.LabelNO_02.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNO_02.ForeColor = System.Drawing.Color.Olive
        Me.LabelNO_02.Location = New System.Drawing.Point(482, 24)
        Me.LabelNO_02.Name = "LabelNO_02"
        Me.LabelNO_02.Size = New System.Drawing.Size(51, 27)
        Me.LabelNO_02.TabIndex = 45
        Me.LabelNO_02.Text = "2"
        Me.LabelNO_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_01
        '
        Me.LabelNo_01.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_01.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_01.Location = New System.Drawing.Point(431, 24)
        Me.LabelNo_01.Name = "LabelNo_01"
        Me.LabelNo_01.Size = New System.Drawing.Size(51, 27)
        Me.LabelNo_01.TabIndex = 44
        Me.LabelNo_01.Text = "1"
        Me.LabelNo_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNo_00
        '
        Me.LabelNo_00.AutoSize = True
        Me.LabelNo_00.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelNo_00.ForeColor = System.Drawing.Color.Olive
        Me.LabelNo_00.Location = New System.Drawing.Point(374, 24)
        Me.LabelNo_00.Name = "LabelNo_00"
        Me.LabelNo_00.Size = New System.Drawing.Size(52, 27)
        Me.LabelNo_00.TabIndex = 43
        Me.LabelNo_00.Text = "序号"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(430, 61)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(512, 256)
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'ComboBoxDelay
        '
        Me.ComboBoxDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDelay.FormattingEnabled = True
        Me.ComboBoxDelay.Items.AddRange(New Object() {"2000", "1000", "500", "200"})
        Me.ComboBoxDelay.Location = New System.Drawing.Point(733, 388)
        Me.ComboBoxDelay.Name = "ComboBoxDelay"
        Me.ComboBoxDelay.Size = New System.Drawing.Size(61, 28)
        Me.ComboBoxDelay.TabIndex = 50
        Me.ComboBoxDelay.Visible = False
        '
        'LabelDelay
        '
        Me.LabelDelay.AutoSize = True
        Me.LabelDelay.ForeColor = System.Drawing.Color.Blue
        Me.LabelDelay.Location = New System.Drawing.Point(684, 391)
        Me.LabelDelay.Name = "LabelDelay"
        Me.LabelDelay.Size = New System.Drawing.Size(140, 20)
        Me.LabelDelay.TabIndex = 51
        Me.LabelDelay.Text = "帧延时                 mS"
        Me.LabelDelay.Visible = False
        '
        'CheckBoxSpectrum
        '
        Me.CheckBoxSpectrum.AutoSize = True
        Me.CheckBoxSpectrum.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxSpectrum.Location = New System.Drawing.Point(557, 389)
        Me.CheckBoxSpectrum.Name = "CheckBoxSpectrum"
        Me.CheckBoxSpectrum.Size = New System.Drawing.Size(98, 24)
        Me.CheckBoxSpectrum.TabIndex = 49
        Me.CheckBoxSpectrum.Text = "曲线频谱图"
        Me.CheckBoxSpectrum.UseVisualStyleBackColor = True
        Me.CheckBoxSpectrum.Visible = False
        '
        'ButtonRight
        '
        Me.ButtonRight.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonRight.Location = New System.Drawing.Point(880, 380)
        Me.ButtonRight.Name = "ButtonRight"
        Me.ButtonRight.Size = New System.Drawing.Size(74, 38)
        Me.ButtonRight.TabIndex = 48
        Me.ButtonRight.Text = ">>"
        Me.ButtonRight.UseVisualStyleBackColor = True
        '
        'ButtonLeft
        '
        Me.ButtonLeft.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonLeft.Location = New System.Drawing.Point(442, 380)
        Me.ButtonLeft.Name = "ButtonLeft"
        Me.ButtonLeft.Size = New System.Drawing.Size(80, 38)
        Me.ButtonLeft.TabIndex = 47
        Me.ButtonLeft.Text = "<<"
        Me.ButtonLeft.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(264, 380)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(107, 38)
        Me.ButtonExit.TabIndex = 46
        Me.ButtonExit.Text = "返    回"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonPrint.Location = New System.Drawing.Point(25, 379)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(196, 37)
        Me.ButtonPrint.TabIndex = 52
        Me.ButtonPrint.Text = "保存图表图片"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'FormViewDetect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(985, 442)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ComboBoxDelay)
        Me.Controls.Add(Me.CheckBoxSpectrum)
        Me.Controls.Add(Me.ButtonRight)
        Me.Controls.Add(Me.ButtonLeft)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.GroupBoxPicture)
        Me.Controls.Add(Me.LabelDelay)
        Me.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormViewDetect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "探测结果"
        Me.GroupBoxPicture.ResumeLayout(False)
        Me.GroupBoxPicture.PerformLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureTip_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimerPlayOver As System.Windows.Forms.Timer
    Friend WithEvents TimerMatLab As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxPicture As System.Windows.Forms.GroupBox
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents LabelPercent_9 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_8 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_7 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_6 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_5 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_4 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_3 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_2 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_1 As System.Windows.Forms.Label
    Friend WithEvents LabelPercent_0 As System.Windows.Forms.Label
    Friend WithEvents PictureTip_9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTip_0 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents LabelZB_4 As System.Windows.Forms.Label
    Friend WithEvents LabelZB_3 As System.Windows.Forms.Label
    Friend WithEvents LabelZB_2 As System.Windows.Forms.Label
    Friend WithEvents LabelZB_1 As System.Windows.Forms.Label
    Friend WithEvents LabelZB_0 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_10 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_09 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_08 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_07 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_06 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_05 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_04 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_03 As System.Windows.Forms.Label
    Friend WithEvents LabelNO_02 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_01 As System.Windows.Forms.Label
    Friend WithEvents LabelNo_00 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBoxDelay As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDelay As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSpectrum As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonRight As System.Windows.Forms.Button
    Friend WithEvents ButtonLeft As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button

End Class
