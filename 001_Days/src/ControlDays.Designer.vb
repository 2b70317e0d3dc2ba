<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ControlDays
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlDays))
        TableLayoutPanel_Main = New TableLayoutPanel()
        Label_Temp = New Label()
        PictureBox_Vent = New PictureBox()
        PictureBox_Thermo = New PictureBox()
        Label_Date = New Label()
        PictureBox_Icone = New PictureBox()
        Timer_Vent = New Timer(components)
        TableLayoutPanel_Main.SuspendLayout()
        CType(PictureBox_Vent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox_Thermo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox_Icone, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TableLayoutPanel_Main
        ' 
        TableLayoutPanel_Main.ColumnCount = 3
        TableLayoutPanel_Main.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 20F))
        TableLayoutPanel_Main.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel_Main.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 50F))
        TableLayoutPanel_Main.Controls.Add(Label_Temp, 1, 2)
        TableLayoutPanel_Main.Controls.Add(PictureBox_Vent, 2, 2)
        TableLayoutPanel_Main.Controls.Add(PictureBox_Thermo, 0, 2)
        TableLayoutPanel_Main.Controls.Add(Label_Date, 0, 1)
        TableLayoutPanel_Main.Controls.Add(PictureBox_Icone, 0, 0)
        TableLayoutPanel_Main.Dock = DockStyle.Fill
        TableLayoutPanel_Main.Location = New Point(0, 0)
        TableLayoutPanel_Main.Name = "TableLayoutPanel_Main"
        TableLayoutPanel_Main.RowCount = 3
        TableLayoutPanel_Main.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel_Main.RowStyles.Add(New RowStyle(SizeType.Absolute, 20F))
        TableLayoutPanel_Main.RowStyles.Add(New RowStyle(SizeType.Absolute, 50F))
        TableLayoutPanel_Main.Size = New Size(158, 213)
        TableLayoutPanel_Main.TabIndex = 0
        ' 
        ' Label_Temp
        ' 
        Label_Temp.AutoSize = True
        Label_Temp.Dock = DockStyle.Fill
        Label_Temp.Location = New Point(23, 163)
        Label_Temp.Name = "Label_Temp"
        Label_Temp.Size = New Size(82, 50)
        Label_Temp.TabIndex = 24
        Label_Temp.Text = "--"
        Label_Temp.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' PictureBox_Vent
        ' 
        PictureBox_Vent.BackColor = Color.Transparent
        PictureBox_Vent.BackgroundImage = CType(resources.GetObject("PictureBox_Vent.BackgroundImage"), Image)
        PictureBox_Vent.BackgroundImageLayout = ImageLayout.Zoom
        PictureBox_Vent.Dock = DockStyle.Fill
        PictureBox_Vent.Location = New Point(108, 163)
        PictureBox_Vent.Margin = New Padding(0)
        PictureBox_Vent.Name = "PictureBox_Vent"
        PictureBox_Vent.Size = New Size(50, 50)
        PictureBox_Vent.SizeMode = PictureBoxSizeMode.CenterImage
        PictureBox_Vent.TabIndex = 20
        PictureBox_Vent.TabStop = False
        ' 
        ' PictureBox_Thermo
        ' 
        PictureBox_Thermo.Image = CType(resources.GetObject("PictureBox_Thermo.Image"), Image)
        PictureBox_Thermo.Location = New Point(0, 163)
        PictureBox_Thermo.Margin = New Padding(0)
        PictureBox_Thermo.Name = "PictureBox_Thermo"
        PictureBox_Thermo.Size = New Size(20, 50)
        PictureBox_Thermo.SizeMode = PictureBoxSizeMode.CenterImage
        PictureBox_Thermo.TabIndex = 19
        PictureBox_Thermo.TabStop = False
        ' 
        ' Label_Date
        ' 
        Label_Date.AutoSize = True
        TableLayoutPanel_Main.SetColumnSpan(Label_Date, 3)
        Label_Date.Dock = DockStyle.Fill
        Label_Date.Location = New Point(0, 143)
        Label_Date.Margin = New Padding(0)
        Label_Date.Name = "Label_Date"
        Label_Date.Size = New Size(158, 20)
        Label_Date.TabIndex = 1
        Label_Date.Text = "--"
        Label_Date.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' PictureBox_Icone
        ' 
        TableLayoutPanel_Main.SetColumnSpan(PictureBox_Icone, 3)
        PictureBox_Icone.Dock = DockStyle.Fill
        PictureBox_Icone.Location = New Point(0, 0)
        PictureBox_Icone.Margin = New Padding(0)
        PictureBox_Icone.Name = "PictureBox_Icone"
        PictureBox_Icone.Size = New Size(158, 143)
        PictureBox_Icone.TabIndex = 0
        PictureBox_Icone.TabStop = False
        ' 
        ' Timer_Vent
        ' 
        Timer_Vent.Enabled = True
        ' 
        ' ControlDays
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(TableLayoutPanel_Main)
        Name = "ControlDays"
        Size = New Size(158, 213)
        TableLayoutPanel_Main.ResumeLayout(False)
        TableLayoutPanel_Main.PerformLayout()
        CType(PictureBox_Vent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox_Thermo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox_Icone, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents TableLayoutPanel_Main As TableLayoutPanel
    Friend WithEvents PictureBox_Icone As PictureBox
    Friend WithEvents Label_Date As Label
    Friend WithEvents PictureBox_Thermo As PictureBox
    Friend WithEvents PictureBox_Vent As PictureBox
    Friend WithEvents Label_Temp As Label
    Friend WithEvents Timer_Vent As Timer
End Class
