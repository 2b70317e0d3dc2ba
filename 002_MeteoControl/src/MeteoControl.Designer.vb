<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Meteo
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Meteo))
        Me.TableLayoutPanel_OneDay = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_MeteoOne = New System.Windows.Forms.PictureBox()
        Me.Label_OneDay = New System.Windows.Forms.Label()
        Me.Background_Meteo = New System.ComponentModel.BackgroundWorker()
        Me.Timer_Meteo = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox_DayIco = New System.Windows.Forms.PictureBox()
        Me.NextText = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox_Vent = New System.Windows.Forms.PictureBox()
        Me.Panel_MultiDays = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_OneDay.SuspendLayout()
        CType(Me.PictureBox_MeteoOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_DayIco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Vent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_OneDay
        '
        Me.TableLayoutPanel_OneDay.ColumnCount = 1
        Me.TableLayoutPanel_OneDay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_OneDay.Controls.Add(Me.PictureBox_MeteoOne, 0, 0)
        Me.TableLayoutPanel_OneDay.Controls.Add(Me.Label_OneDay, 0, 1)
        Me.TableLayoutPanel_OneDay.Location = New System.Drawing.Point(13, 3)
        Me.TableLayoutPanel_OneDay.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_OneDay.Name = "TableLayoutPanel_OneDay"
        Me.TableLayoutPanel_OneDay.RowCount = 2
        Me.TableLayoutPanel_OneDay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_OneDay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_OneDay.Size = New System.Drawing.Size(67, 74)
        Me.TableLayoutPanel_OneDay.TabIndex = 0
        '
        'PictureBox_MeteoOne
        '
        Me.PictureBox_MeteoOne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_MeteoOne.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_MeteoOne.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_MeteoOne.Name = "PictureBox_MeteoOne"
        Me.PictureBox_MeteoOne.Size = New System.Drawing.Size(67, 54)
        Me.PictureBox_MeteoOne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_MeteoOne.TabIndex = 0
        Me.PictureBox_MeteoOne.TabStop = False
        '
        'Label_OneDay
        '
        Me.Label_OneDay.AutoSize = True
        Me.Label_OneDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_OneDay.Location = New System.Drawing.Point(0, 54)
        Me.Label_OneDay.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_OneDay.Name = "Label_OneDay"
        Me.Label_OneDay.Size = New System.Drawing.Size(67, 20)
        Me.Label_OneDay.TabIndex = 1
        Me.Label_OneDay.Tag = "255"
        Me.Label_OneDay.Text = "-"
        Me.Label_OneDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Background_Meteo
        '
        Me.Background_Meteo.WorkerSupportsCancellation = True
        '
        'Timer_Meteo
        '
        Me.Timer_Meteo.Interval = 5000
        '
        'PictureBox_DayIco
        '
        Me.PictureBox_DayIco.Location = New System.Drawing.Point(86, 3)
        Me.PictureBox_DayIco.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_DayIco.Name = "PictureBox_DayIco"
        Me.PictureBox_DayIco.Size = New System.Drawing.Size(60, 56)
        Me.PictureBox_DayIco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_DayIco.TabIndex = 1
        Me.PictureBox_DayIco.TabStop = False
        '
        'NextText
        '
        Me.NextText.Interval = 2000
        '
        'PictureBox_Vent
        '
        Me.PictureBox_Vent.Image = CType(resources.GetObject("PictureBox_Vent.Image"), System.Drawing.Image)
        Me.PictureBox_Vent.Location = New System.Drawing.Point(27, 110)
        Me.PictureBox_Vent.Name = "PictureBox_Vent"
        Me.PictureBox_Vent.Size = New System.Drawing.Size(14, 44)
        Me.PictureBox_Vent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Vent.TabIndex = 12
        Me.PictureBox_Vent.TabStop = False
        Me.PictureBox_Vent.Visible = False
        '
        'Panel_MultiDays
        '
        Me.Panel_MultiDays.Location = New System.Drawing.Point(281, 94)
        Me.Panel_MultiDays.Name = "Panel_MultiDays"
        Me.Panel_MultiDays.Size = New System.Drawing.Size(284, 115)
        Me.Panel_MultiDays.TabIndex = 13
        '
        'Meteo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel_MultiDays)
        Me.Controls.Add(Me.PictureBox_Vent)
        Me.Controls.Add(Me.PictureBox_DayIco)
        Me.Controls.Add(Me.TableLayoutPanel_OneDay)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "Meteo"
        Me.Size = New System.Drawing.Size(868, 249)
        Me.TableLayoutPanel_OneDay.ResumeLayout(False)
        Me.TableLayoutPanel_OneDay.PerformLayout()
        CType(Me.PictureBox_MeteoOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_DayIco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Vent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel_OneDay As TableLayoutPanel
    Friend WithEvents PictureBox_MeteoOne As PictureBox
    Friend WithEvents Background_Meteo As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer_Meteo As Timer
    Friend WithEvents PictureBox_DayIco As PictureBox
    Friend WithEvents NextText As Timer
    Friend WithEvents Label_OneDay As Label
    Friend WithEvents PictureBox_Vent As PictureBox
    Friend WithEvents Panel_MultiDays As Panel
End Class
