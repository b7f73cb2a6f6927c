<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.wzor = New System.Windows.Forms.PictureBox()
        Me.PlanszaGlowna = New System.Windows.Forms.PictureBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        CType(Me.wzor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlanszaGlowna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wzor
        '
        Me.wzor.BackColor = System.Drawing.Color.Black
        Me.wzor.Location = New System.Drawing.Point(234, 12)
        Me.wzor.Name = "wzor"
        Me.wzor.Size = New System.Drawing.Size(282, 152)
        Me.wzor.TabIndex = 1
        Me.wzor.TabStop = False
        '
        'PlanszaGlowna
        '
        Me.PlanszaGlowna.BackColor = System.Drawing.Color.Black
        Me.PlanszaGlowna.Location = New System.Drawing.Point(234, 334)
        Me.PlanszaGlowna.Name = "PlanszaGlowna"
        Me.PlanszaGlowna.Size = New System.Drawing.Size(282, 152)
        Me.PlanszaGlowna.TabIndex = 2
        Me.PlanszaGlowna.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(659, 188)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 630)
        Me.Controls.Add(Me.PlanszaGlowna)
        Me.Controls.Add(Me.wzor)
        Me.Controls.Add(Me.Splitter1)
        Me.DoubleBuffered = True
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Magiczne klocki"
        CType(Me.wzor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlanszaGlowna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wzor As System.Windows.Forms.PictureBox
    Friend WithEvents PlanszaGlowna As System.Windows.Forms.PictureBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter

End Class
