<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Step6Form
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Step6Form))
        FinishButton = New Button()
        Label1 = New Label()
        Label2 = New Label()
        CheckBox1 = New CheckBox()
        CheckBox2 = New CheckBox()
        SuspendLayout()
        ' 
        ' FinishButton
        ' 
        FinishButton.Font = New Font("Segoe UI", 10F)
        FinishButton.Location = New Point(677, 396)
        FinishButton.Margin = New Padding(35, 30, 35, 30)
        FinishButton.Name = "FinishButton"
        FinishButton.Size = New Size(179, 45)
        FinishButton.TabIndex = 0
        FinishButton.Text = "Finish"
        FinishButton.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = SystemColors.ButtonHighlight
        Label1.Font = New Font("Segoe UI", 14F)
        Label1.Location = New Point(375, 50)
        Label1.Margin = New Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(197, 25)
        Label1.TabIndex = 7
        Label1.Text = "Installation Successful"
        ' 
        ' Label2
        ' 
        Label2.BackColor = SystemColors.ButtonHighlight
        Label2.Font = New Font("Segoe UI", 10F)
        Label2.Location = New Point(375, 110)
        Label2.Margin = New Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(489, 109)
        Label2.TabIndex = 8
        Label2.Text = resources.GetString("Label2.Text")
        ' 
        ' CheckBox1
        ' 
        CheckBox1.AutoSize = True
        CheckBox1.BackColor = SystemColors.ButtonHighlight
        CheckBox1.Font = New Font("Segoe UI", 10F)
        CheckBox1.Location = New Point(375, 246)
        CheckBox1.Margin = New Padding(2)
        CheckBox1.Name = "CheckBox1"
        CheckBox1.Size = New Size(135, 23)
        CheckBox1.TabIndex = 9
        CheckBox1.Text = "Start BW2 on exit"
        CheckBox1.UseVisualStyleBackColor = False
        ' 
        ' CheckBox2
        ' 
        CheckBox2.AutoSize = True
        CheckBox2.BackColor = SystemColors.ButtonHighlight
        CheckBox2.Font = New Font("Segoe UI", 10F)
        CheckBox2.Location = New Point(375, 219)
        CheckBox2.Margin = New Padding(2)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New Size(187, 23)
        CheckBox2.TabIndex = 10
        CheckBox2.Text = "Create a desktop shortcut"
        CheckBox2.UseVisualStyleBackColor = False
        ' 
        ' Step6Form
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackgroundImage = My.Resources.Form4_lg
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(900, 480)
        Controls.Add(CheckBox2)
        Controls.Add(CheckBox1)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(FinishButton)
        DoubleBuffered = True
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(2)
        Name = "Step6Form"
        StartPosition = FormStartPosition.CenterScreen
        Text = "CyvoLin"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents FinishButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
End Class
