<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Step5Form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Step5Form))
        ProgressBar1 = New ProgressBar()
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        ExitButton = New Button()
        SuspendLayout()
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(375, 114)
        ProgressBar1.Margin = New Padding(2)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(489, 20)
        ProgressBar1.TabIndex = 1
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = SystemColors.ButtonHighlight
        Label1.Font = New Font("Segoe UI", 14F)
        Label1.Location = New Point(375, 50)
        Label1.Margin = New Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(183, 25)
        Label1.TabIndex = 6
        Label1.Text = "Installation Progress"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = SystemColors.ButtonHighlight
        Label2.Font = New Font("Segoe UI", 10F)
        Label2.Location = New Point(375, 145)
        Label2.Margin = New Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(159, 19)
        Label2.TabIndex = 7
        Label2.Text = "Copying necessary files..."
        ' 
        ' Label3
        ' 
        Label3.BackColor = SystemColors.ButtonHighlight
        Label3.Font = New Font("Segoe UI", 10F)
        Label3.Location = New Point(375, 210)
        Label3.Margin = New Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(489, 102)
        Label3.TabIndex = 8
        Label3.Text = resources.GetString("Label3.Text")
        ' 
        ' ExitButton
        ' 
        ExitButton.Font = New Font("Segoe UI", 10F)
        ExitButton.Location = New Point(685, 396)
        ExitButton.Margin = New Padding(35, 30, 35, 30)
        ExitButton.Name = "ExitButton"
        ExitButton.Size = New Size(179, 45)
        ExitButton.TabIndex = 9
        ExitButton.Text = "Cancel"
        ExitButton.UseVisualStyleBackColor = True
        ' 
        ' Step5Form
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackgroundImage = My.Resources.Resources.Form3_lg
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(900, 480)
        Controls.Add(ExitButton)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(ProgressBar1)
        DoubleBuffered = True
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(2)
        Name = "Step5Form"
        StartPosition = FormStartPosition.CenterScreen
        Text = "CyvoLin"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ExitButton As Button
End Class
