Namespace CaldaTro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form überschreibt Dispose, um die Komponentenliste zu bereinigen.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelRed = New System.Windows.Forms.Label()
        Me.NumericRed = New System.Windows.Forms.NumericUpDown()
        Me.LabelGreen = New System.Windows.Forms.Label()
        Me.NumericGreen = New System.Windows.Forms.NumericUpDown()
        Me.LabelBlue = New System.Windows.Forms.Label()
        Me.NumericBlue = New System.Windows.Forms.NumericUpDown()
        Me.ButtonFaces = New System.Windows.Forms.Button()
        Me.ButtonBodies = New System.Windows.Forms.Button()
        CType(Me.NumericRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelRed
        '
        Me.LabelRed.Location = New System.Drawing.Point(12, 14)
        Me.LabelRed.Name = "LabelRed"
        Me.LabelRed.Size = New System.Drawing.Size(50, 20)
        Me.LabelRed.Text = "Rot"
        '
        'NumericRed
        '
        Me.NumericRed.Location = New System.Drawing.Point(70, 12)
        Me.NumericRed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericRed.Name = "NumericRed"
        Me.NumericRed.Size = New System.Drawing.Size(80, 22)
        '
        'LabelGreen
        '
        Me.LabelGreen.Location = New System.Drawing.Point(12, 44)
        Me.LabelGreen.Name = "LabelGreen"
        Me.LabelGreen.Size = New System.Drawing.Size(50, 20)
        Me.LabelGreen.Text = "Grün"
        '
        'NumericGreen
        '
        Me.NumericGreen.Location = New System.Drawing.Point(70, 42)
        Me.NumericGreen.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericGreen.Name = "NumericGreen"
        Me.NumericGreen.Size = New System.Drawing.Size(80, 22)
        '
        'LabelBlue
        '
        Me.LabelBlue.Location = New System.Drawing.Point(12, 74)
        Me.LabelBlue.Name = "LabelBlue"
        Me.LabelBlue.Size = New System.Drawing.Size(50, 20)
        Me.LabelBlue.Text = "Blau"
        '
        'NumericBlue
        '
        Me.NumericBlue.Location = New System.Drawing.Point(70, 72)
        Me.NumericBlue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericBlue.Name = "NumericBlue"
        Me.NumericBlue.Size = New System.Drawing.Size(80, 22)
        '
        'ButtonFaces
        '
        Me.ButtonFaces.Location = New System.Drawing.Point(12, 108)
        Me.ButtonFaces.Name = "ButtonFaces"
        Me.ButtonFaces.Size = New System.Drawing.Size(120, 30)
        Me.ButtonFaces.Text = "Flächen färben"
        Me.ButtonFaces.UseVisualStyleBackColor = True
        '
        'ButtonBodies
        '
        Me.ButtonBodies.Location = New System.Drawing.Point(140, 108)
        Me.ButtonBodies.Name = "ButtonBodies"
        Me.ButtonBodies.Size = New System.Drawing.Size(120, 30)
        Me.ButtonBodies.Text = "Körper färben"
        Me.ButtonBodies.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 150)
        Me.Controls.Add(Me.LabelRed)
        Me.Controls.Add(Me.NumericRed)
        Me.Controls.Add(Me.LabelGreen)
        Me.Controls.Add(Me.NumericGreen)
        Me.Controls.Add(Me.LabelBlue)
        Me.Controls.Add(Me.NumericBlue)
        Me.Controls.Add(Me.ButtonFaces)
        Me.Controls.Add(Me.ButtonBodies)
        Me.Name = "Form1"
        Me.Text = "CaldaTro"
        CType(Me.NumericRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericBlue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelRed As System.Windows.Forms.Label
    Friend WithEvents NumericRed As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelGreen As System.Windows.Forms.Label
    Friend WithEvents NumericGreen As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelBlue As System.Windows.Forms.Label
    Friend WithEvents NumericBlue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonFaces As System.Windows.Forms.Button
    Friend WithEvents ButtonBodies As System.Windows.Forms.Button
End Class
End Namespace
