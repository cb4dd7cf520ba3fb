<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Step4Form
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Step4Form))
        NextButton = New Button()
        BackButton = New Button()
        Label1 = New Label()
        Label2 = New Label()
        RichTextBox1 = New RichTextBox()
        ExitButton = New Button()
        SuspendLayout()
        ' 
        ' NextButton
        ' 
        NextButton.Font = New Font("Roboto", 10F)
        NextButton.Location = New Point(741, 641)
        NextButton.Margin = New Padding(20, 30, 35, 30)
        NextButton.Name = "NextButton"
        NextButton.Size = New Size(120, 40)
        NextButton.TabIndex = 0
        NextButton.Text = "Install"
        NextButton.UseVisualStyleBackColor = True
        ' 
        ' BackButton
        ' 
        BackButton.Font = New Font("Roboto", 10F)
        BackButton.Location = New Point(599, 641)
        BackButton.Margin = New Padding(2)
        BackButton.Name = "BackButton"
        BackButton.Size = New Size(120, 40)
        BackButton.TabIndex = 1
        BackButton.Text = "Back"
        BackButton.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = SystemColors.ButtonHighlight
        Label1.Font = New Font("Roboto", 14F)
        Label1.Location = New Point(375, 50)
        Label1.Margin = New Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(221, 23)
        Label1.TabIndex = 5
        Label1.Text = "Pre-Installation Summary"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = SystemColors.ButtonHighlight
        Label2.Font = New Font("Roboto", 10F)
        Label2.Location = New Point(375, 99)
        Label2.Margin = New Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(290, 17)
        Label2.TabIndex = 6
        Label2.Text = "Please review the following before continuing:"
        ' 
        ' RichTextBox1
        ' 
        RichTextBox1.Font = New Font("Roboto", 10F)
        RichTextBox1.Location = New Point(375, 131)
        RichTextBox1.Margin = New Padding(2)
        RichTextBox1.Name = "RichTextBox1"
        RichTextBox1.Size = New Size(486, 478)
        RichTextBox1.TabIndex = 7
        RichTextBox1.Text = ""
        ' 
        ' ExitButton
        ' 
        ExitButton.FlatAppearance.BorderSize = 0
        ExitButton.Font = New Font("Roboto", 10F)
        ExitButton.Location = New Point(457, 641)
        ExitButton.Margin = New Padding(35, 28, 20, 28)
        ExitButton.Name = "ExitButton"
        ExitButton.Size = New Size(120, 40)
        ExitButton.TabIndex = 8
        ExitButton.Text = "Exit"
        ExitButton.UseVisualStyleBackColor = True
        ' 
        ' Step4Form
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackgroundImage = My.Resources.Resources.Form4_lg
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(900, 720)
        Controls.Add(ExitButton)
        Controls.Add(RichTextBox1)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(BackButton)
        Controls.Add(NextButton)
        DoubleBuffered = True
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(2)
        Name = "Step4Form"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Step4Form"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents NextButton As Button
    Friend WithEvents BackButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ExitButton As Button
End Class
