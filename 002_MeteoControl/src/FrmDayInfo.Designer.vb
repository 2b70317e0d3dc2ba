<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDayInfo
    Inherits System.Windows.Forms.Form

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDayInfo))
        Me.PictureBox_Vent = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Vent1 = New System.Windows.Forms.PictureBox()
        Me.Vent = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel_Main = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_FeelLike = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label_Town = New System.Windows.Forms.Label()
        Me.Label_Description = New System.Windows.Forms.Label()
        Me.Label_Temp = New System.Windows.Forms.Label()
        Me.Label_Cloud = New System.Windows.Forms.Label()
        Me.Label_Humid = New System.Windows.Forms.Label()
        Me.Label_Press = New System.Windows.Forms.Label()
        Me.Label_Wind = New System.Windows.Forms.Label()
        Me.Label_WinDeg = New System.Windows.Forms.Label()
        Me.Label_Date = New System.Windows.Forms.Label()
        Me.PictureBox_Weather = New System.Windows.Forms.PictureBox()
        Me.Button_Moins = New System.Windows.Forms.Button()
        Me.Button_Plus = New System.Windows.Forms.Button()
        Me.TableLayoutPanel_Days = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_Day1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Day2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Day3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Day4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Day5 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox_Vent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Vent1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Main.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Weather, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Days.SuspendLayout()
        CType(Me.PictureBox_Day1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Day2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Day3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Day4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Day5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_Vent
        '
        Me.PictureBox_Vent.Image = CType(resources.GetObject("PictureBox_Vent.Image"), System.Drawing.Image)
        Me.PictureBox_Vent.Location = New System.Drawing.Point(217, 135)
        Me.PictureBox_Vent.Name = "PictureBox_Vent"
        Me.PictureBox_Vent.Size = New System.Drawing.Size(14, 44)
        Me.PictureBox_Vent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Vent.TabIndex = 11
        Me.PictureBox_Vent.TabStop = False
        Me.PictureBox_Vent.Visible = False
        '
        'PictureBox_Vent1
        '
        Me.PictureBox_Vent1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Vent1.BackgroundImage = CType(resources.GetObject("PictureBox_Vent1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox_Vent1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox_Vent1.Location = New System.Drawing.Point(249, 132)
        Me.PictureBox_Vent1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_Vent1.Name = "PictureBox_Vent1"
        Me.PictureBox_Vent1.Size = New System.Drawing.Size(48, 50)
        Me.PictureBox_Vent1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Vent1.TabIndex = 12
        Me.PictureBox_Vent1.TabStop = False
        '
        'Vent
        '
        Me.Vent.Enabled = True
        '
        'TableLayoutPanel_Main
        '
        Me.TableLayoutPanel_Main.ColumnCount = 8
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_FeelLike, 6, 2)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox1, 1, 0)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox_Vent, 5, 4)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox2, 1, 2)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox3, 1, 4)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox5, 5, 3)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox_Vent1, 6, 4)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox6, 1, 3)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox7, 3, 3)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Town, 2, 0)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Description, 2, 1)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Temp, 2, 2)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Cloud, 6, 3)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Humid, 2, 3)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Press, 4, 3)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Wind, 2, 4)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_WinDeg, 4, 4)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Label_Date, 1, 5)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox_Weather, 1, 1)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Button_Moins, 0, 0)
        Me.TableLayoutPanel_Main.Controls.Add(Me.Button_Plus, 7, 0)
        Me.TableLayoutPanel_Main.Controls.Add(Me.TableLayoutPanel_Days, 0, 6)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PictureBox8, 5, 2)
        Me.TableLayoutPanel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Main.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Main.Name = "TableLayoutPanel_Main"
        Me.TableLayoutPanel_Main.RowCount = 7
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel_Main.Size = New System.Drawing.Size(334, 274)
        Me.TableLayoutPanel_Main.TabIndex = 13
        '
        'Label_FeelLike
        '
        Me.Label_FeelLike.AutoSize = True
        Me.Label_FeelLike.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_FeelLike.Location = New System.Drawing.Point(252, 66)
        Me.Label_FeelLike.Name = "Label_FeelLike"
        Me.Label_FeelLike.Size = New System.Drawing.Size(55, 33)
        Me.Label_FeelLike.TabIndex = 35
        Me.Label_FeelLike.Text = "--"
        Me.Label_FeelLike.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(20, 66)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(20, 132)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 15
        Me.PictureBox3.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(214, 99)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 17
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(20, 99)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox6.TabIndex = 18
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(117, 99)
        Me.PictureBox7.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox7.TabIndex = 19
        Me.PictureBox7.TabStop = False
        '
        'Label_Town
        '
        Me.Label_Town.AutoSize = True
        Me.TableLayoutPanel_Main.SetColumnSpan(Me.Label_Town, 5)
        Me.Label_Town.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Town.Location = New System.Drawing.Point(58, 0)
        Me.Label_Town.Name = "Label_Town"
        Me.Label_Town.Size = New System.Drawing.Size(249, 33)
        Me.Label_Town.TabIndex = 20
        Me.Label_Town.Text = "--"
        Me.Label_Town.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Description
        '
        Me.Label_Description.AutoSize = True
        Me.TableLayoutPanel_Main.SetColumnSpan(Me.Label_Description, 5)
        Me.Label_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Description.Location = New System.Drawing.Point(58, 33)
        Me.Label_Description.Name = "Label_Description"
        Me.Label_Description.Size = New System.Drawing.Size(249, 33)
        Me.Label_Description.TabIndex = 21
        Me.Label_Description.Text = "--"
        Me.Label_Description.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Temp
        '
        Me.Label_Temp.AutoSize = True
        Me.TableLayoutPanel_Main.SetColumnSpan(Me.Label_Temp, 3)
        Me.Label_Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Label_Temp.Location = New System.Drawing.Point(58, 66)
        Me.Label_Temp.Name = "Label_Temp"
        Me.Label_Temp.Size = New System.Drawing.Size(153, 33)
        Me.Label_Temp.TabIndex = 22
        Me.Label_Temp.Text = "--"
        Me.Label_Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cloud
        '
        Me.Label_Cloud.AutoSize = True
        Me.Label_Cloud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Cloud.Location = New System.Drawing.Point(252, 99)
        Me.Label_Cloud.Name = "Label_Cloud"
        Me.Label_Cloud.Size = New System.Drawing.Size(55, 33)
        Me.Label_Cloud.TabIndex = 24
        Me.Label_Cloud.Text = "--"
        Me.Label_Cloud.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Humid
        '
        Me.Label_Humid.AutoSize = True
        Me.Label_Humid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Humid.Location = New System.Drawing.Point(58, 99)
        Me.Label_Humid.Name = "Label_Humid"
        Me.Label_Humid.Size = New System.Drawing.Size(56, 33)
        Me.Label_Humid.TabIndex = 25
        Me.Label_Humid.Text = "--"
        Me.Label_Humid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Press
        '
        Me.Label_Press.AutoSize = True
        Me.Label_Press.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Press.Location = New System.Drawing.Point(155, 99)
        Me.Label_Press.Name = "Label_Press"
        Me.Label_Press.Size = New System.Drawing.Size(56, 33)
        Me.Label_Press.TabIndex = 26
        Me.Label_Press.Text = "--"
        Me.Label_Press.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Wind
        '
        Me.Label_Wind.AutoSize = True
        Me.TableLayoutPanel_Main.SetColumnSpan(Me.Label_Wind, 2)
        Me.Label_Wind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Wind.Location = New System.Drawing.Point(58, 132)
        Me.Label_Wind.Name = "Label_Wind"
        Me.Label_Wind.Size = New System.Drawing.Size(91, 50)
        Me.Label_Wind.TabIndex = 27
        Me.Label_Wind.Text = "--"
        Me.Label_Wind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_WinDeg
        '
        Me.Label_WinDeg.AutoSize = True
        Me.Label_WinDeg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_WinDeg.Location = New System.Drawing.Point(155, 132)
        Me.Label_WinDeg.Name = "Label_WinDeg"
        Me.Label_WinDeg.Size = New System.Drawing.Size(56, 50)
        Me.Label_WinDeg.TabIndex = 28
        Me.Label_WinDeg.Text = "--"
        Me.Label_WinDeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Date
        '
        Me.Label_Date.AutoSize = True
        Me.TableLayoutPanel_Main.SetColumnSpan(Me.Label_Date, 6)
        Me.Label_Date.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Date.Location = New System.Drawing.Point(23, 182)
        Me.Label_Date.Name = "Label_Date"
        Me.Label_Date.Size = New System.Drawing.Size(284, 20)
        Me.Label_Date.TabIndex = 29
        Me.Label_Date.Text = "--"
        Me.Label_Date.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox_Weather
        '
        Me.PictureBox_Weather.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Weather.Location = New System.Drawing.Point(20, 33)
        Me.PictureBox_Weather.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_Weather.Name = "PictureBox_Weather"
        Me.PictureBox_Weather.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox_Weather.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Weather.TabIndex = 30
        Me.PictureBox_Weather.TabStop = False
        '
        'Button_Moins
        '
        Me.Button_Moins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Moins.FlatAppearance.BorderSize = 0
        Me.Button_Moins.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Moins.Location = New System.Drawing.Point(0, 0)
        Me.Button_Moins.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_Moins.Name = "Button_Moins"
        Me.TableLayoutPanel_Main.SetRowSpan(Me.Button_Moins, 6)
        Me.Button_Moins.Size = New System.Drawing.Size(20, 202)
        Me.Button_Moins.TabIndex = 31
        Me.Button_Moins.TabStop = False
        Me.Button_Moins.Text = "<"
        Me.Button_Moins.UseVisualStyleBackColor = True
        '
        'Button_Plus
        '
        Me.Button_Plus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Plus.FlatAppearance.BorderSize = 0
        Me.Button_Plus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Plus.Location = New System.Drawing.Point(310, 0)
        Me.Button_Plus.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_Plus.Name = "Button_Plus"
        Me.TableLayoutPanel_Main.SetRowSpan(Me.Button_Plus, 6)
        Me.Button_Plus.Size = New System.Drawing.Size(24, 202)
        Me.Button_Plus.TabIndex = 32
        Me.Button_Plus.TabStop = False
        Me.Button_Plus.Text = ">"
        Me.Button_Plus.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Days
        '
        Me.TableLayoutPanel_Days.ColumnCount = 5
        Me.TableLayoutPanel_Main.SetColumnSpan(Me.TableLayoutPanel_Days, 8)
        Me.TableLayoutPanel_Days.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel_Days.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel_Days.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel_Days.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel_Days.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel_Days.Controls.Add(Me.PictureBox_Day1, 0, 0)
        Me.TableLayoutPanel_Days.Controls.Add(Me.PictureBox_Day2, 1, 0)
        Me.TableLayoutPanel_Days.Controls.Add(Me.PictureBox_Day3, 2, 0)
        Me.TableLayoutPanel_Days.Controls.Add(Me.PictureBox_Day4, 3, 0)
        Me.TableLayoutPanel_Days.Controls.Add(Me.PictureBox_Day5, 4, 0)
        Me.TableLayoutPanel_Days.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel_Days.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel_Days.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanel_Days.Controls.Add(Me.Label4, 3, 1)
        Me.TableLayoutPanel_Days.Controls.Add(Me.Label5, 4, 1)
        Me.TableLayoutPanel_Days.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Days.Location = New System.Drawing.Point(0, 202)
        Me.TableLayoutPanel_Days.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Days.Name = "TableLayoutPanel_Days"
        Me.TableLayoutPanel_Days.RowCount = 2
        Me.TableLayoutPanel_Days.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Days.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Days.Size = New System.Drawing.Size(334, 72)
        Me.TableLayoutPanel_Days.TabIndex = 33
        '
        'PictureBox_Day1
        '
        Me.PictureBox_Day1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Day1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox_Day1.Name = "PictureBox_Day1"
        Me.PictureBox_Day1.Size = New System.Drawing.Size(60, 46)
        Me.PictureBox_Day1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Day1.TabIndex = 0
        Me.PictureBox_Day1.TabStop = False
        '
        'PictureBox_Day2
        '
        Me.PictureBox_Day2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Day2.Location = New System.Drawing.Point(69, 3)
        Me.PictureBox_Day2.Name = "PictureBox_Day2"
        Me.PictureBox_Day2.Size = New System.Drawing.Size(60, 46)
        Me.PictureBox_Day2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Day2.TabIndex = 1
        Me.PictureBox_Day2.TabStop = False
        '
        'PictureBox_Day3
        '
        Me.PictureBox_Day3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Day3.Location = New System.Drawing.Point(135, 3)
        Me.PictureBox_Day3.Name = "PictureBox_Day3"
        Me.PictureBox_Day3.Size = New System.Drawing.Size(60, 46)
        Me.PictureBox_Day3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Day3.TabIndex = 2
        Me.PictureBox_Day3.TabStop = False
        '
        'PictureBox_Day4
        '
        Me.PictureBox_Day4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Day4.Location = New System.Drawing.Point(201, 3)
        Me.PictureBox_Day4.Name = "PictureBox_Day4"
        Me.PictureBox_Day4.Size = New System.Drawing.Size(60, 46)
        Me.PictureBox_Day4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Day4.TabIndex = 3
        Me.PictureBox_Day4.TabStop = False
        '
        'PictureBox_Day5
        '
        Me.PictureBox_Day5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Day5.Location = New System.Drawing.Point(267, 3)
        Me.PictureBox_Day5.Name = "PictureBox_Day5"
        Me.PictureBox_Day5.Size = New System.Drawing.Size(64, 46)
        Me.PictureBox_Day5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Day5.TabIndex = 4
        Me.PictureBox_Day5.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 52)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "--"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(66, 52)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "--"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(132, 52)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "--"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(198, 52)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "--"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(264, 52)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "--"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox8
        '
        Me.PictureBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(214, 66)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox8.TabIndex = 34
        Me.PictureBox8.TabStop = False
        '
        'FrmDayInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel_Main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmDayInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox_Vent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Vent1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Main.ResumeLayout(False)
        Me.TableLayoutPanel_Main.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Weather, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Days.ResumeLayout(False)
        Me.TableLayoutPanel_Days.PerformLayout()
        CType(Me.PictureBox_Day1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Day2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Day3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Day4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Day5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox_Vent As PictureBox
    Friend WithEvents PictureBox_Vent1 As PictureBox
    Friend WithEvents Vent As Timer
    Friend WithEvents TableLayoutPanel_Main As TableLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents Label_Town As Label
    Friend WithEvents Label_Description As Label
    Friend WithEvents Label_Temp As Label
    Friend WithEvents Label_Cloud As Label
    Friend WithEvents Label_Humid As Label
    Friend WithEvents Label_Press As Label
    Friend WithEvents Label_Wind As Label
    Friend WithEvents Label_WinDeg As Label
    Friend WithEvents Label_Date As Label
    Friend WithEvents PictureBox_Weather As PictureBox
    Friend WithEvents Button_Moins As Button
    Friend WithEvents Button_Plus As Button
    Friend WithEvents TableLayoutPanel_Days As TableLayoutPanel
    Friend WithEvents PictureBox_Day1 As PictureBox
    Friend WithEvents PictureBox_Day2 As PictureBox
    Friend WithEvents PictureBox_Day3 As PictureBox
    Friend WithEvents PictureBox_Day4 As PictureBox
    Friend WithEvents PictureBox_Day5 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label_FeelLike As Label
    Friend WithEvents PictureBox8 As PictureBox
End Class
