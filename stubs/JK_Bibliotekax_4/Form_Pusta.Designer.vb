<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pusta
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SS_Gorny = New System.Windows.Forms.StatusStrip()
        Me.TSB_Opcje = New System.Windows.Forms.ToolStripButton()
        Me.SS_Dolny = New System.Windows.Forms.StatusStrip()
        Me.TSL_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me._Form_Opcje = New System.Windows.Forms.Panel()
        Me.Button_Konfiguracja = New System.Windows.Forms.Button()
        Me.SS_Gorny.SuspendLayout()
        Me.SS_Dolny.SuspendLayout()
        Me._Form_Opcje.SuspendLayout()
        Me.SuspendLayout()
        '
        'SS_Gorny
        '
        Me.SS_Gorny.Dock = System.Windows.Forms.DockStyle.Top
        Me.SS_Gorny.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Opcje})
        Me.SS_Gorny.Name = "SS_Gorny"
        Me.SS_Gorny.SizingGrip = False
        '
        'TSB_Opcje
        '
        Me.TSB_Opcje.Name = "TSB_Opcje"
        Me.TSB_Opcje.Text = "Opcje"
        '
        'SS_Dolny
        '
        Me.SS_Dolny.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_Status})
        Me.SS_Dolny.Name = "SS_Dolny"
        '
        'TSL_Status
        '
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Spring = True
        Me.TSL_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.AutoSize = True
        Me._Form_Opcje.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Form_Opcje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Form_Opcje.Controls.Add(Me.Button_Konfiguracja)
        Me._Form_Opcje.Location = New System.Drawing.Point(0, 24)
        Me._Form_Opcje.Name = "_Form_Opcje"
        Me._Form_Opcje.Visible = False
        '
        'Button_Konfiguracja
        '
        Me.Button_Konfiguracja.Location = New System.Drawing.Point(3, 3)
        Me.Button_Konfiguracja.Name = "Button_Konfiguracja"
        Me.Button_Konfiguracja.Size = New System.Drawing.Size(120, 25)
        Me.Button_Konfiguracja.Text = "Konfiguracja"
        '
        'Form_Pusta
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me._Form_Opcje)
        Me.Controls.Add(Me.SS_Gorny)
        Me.Controls.Add(Me.SS_Dolny)
        Me.Name = "Form_Pusta"
        Me.SS_Gorny.ResumeLayout(False)
        Me.SS_Gorny.PerformLayout()
        Me.SS_Dolny.ResumeLayout(False)
        Me.SS_Dolny.PerformLayout()
        Me._Form_Opcje.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SS_Gorny As System.Windows.Forms.StatusStrip
    Public WithEvents TSB_Opcje As System.Windows.Forms.ToolStripButton
    Public WithEvents SS_Dolny As System.Windows.Forms.StatusStrip
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _Form_Opcje As System.Windows.Forms.Panel
    Public WithEvents Button_Konfiguracja As System.Windows.Forms.Button
End Class
