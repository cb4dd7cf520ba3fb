<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Step1Form
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Step1Form))
        NextButton = New Button()
        ExitButton = New Button()
        Label1 = New Label()
        Label2 = New Label()
        SuspendLayout()
        ' 
        ' NextButton
        ' 
        NextButton.FlatAppearance.BorderSize = 0
        NextButton.Font = New Drawing.Font("Segoe UI", 10F)
        NextButton.Location = New Drawing.Point(736, 401)
        NextButton.Margin = New Padding(20, 30, 35, 30)
        NextButton.Name = "NextButton"
        NextButton.Size = New Drawing.Size(120, 40)
        NextButton.TabIndex = 0
        NextButton.Text = "Next"
        NextButton.UseVisualStyleBackColor = True
        ' 
        ' ExitButton
        ' 
        ExitButton.FlatAppearance.BorderSize = 0
        ExitButton.Font = New Drawing.Font("Segoe UI", 10F)
        ExitButton.Location = New Drawing.Point(594, 401)
        ExitButton.Margin = New Padding(2)
        ExitButton.Name = "ExitButton"
        ExitButton.Size = New Drawing.Size(120, 40)
        ExitButton.TabIndex = 1
        ExitButton.Text = "Exit"
        ExitButton.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = SystemColors.ButtonHighlight
        Label1.Font = New Drawing.Font("Segoe UI", 14F)
        Label1.Location = New Drawing.Point(375, 50)
        Label1.Margin = New Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New Drawing.Size(319, 25)
        Label1.TabIndex = 2
        Label1.Text = "Welcome to the BW2 - Setup Wizard"
        ' 
        ' Label2
        ' 
        Label2.BackColor = SystemColors.ButtonHighlight
        Label2.Font = New Drawing.Font("Segoe UI", 10F)
        Label2.Location = New Drawing.Point(375, 111)
        Label2.Margin = New Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New Drawing.Size(481, 39)
        Label2.TabIndex = 3
        Label2.Text = "This installer will guide you through the installation process for the BW2 softwa" &
    "re."
        ' 
        ' Step1Form
        ' 
        AutoScaleDimensions = New Drawing.SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackgroundImage = My.Resources.Form1_lg
        BackgroundImageLayout = ImageLayout.Center
        ClientSize = New Drawing.Size(900, 480)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(ExitButton)
        Controls.Add(NextButton)
        DoubleBuffered = True
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Drawing.Icon)
        Name = "Step1Form"
        StartPosition = FormStartPosition.CenterScreen
        Text = "CyvoLin"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents NextButton As Button
    Friend WithEvents ExitButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label

End Class
