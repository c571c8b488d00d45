<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainform
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.label_tla = New System.Windows.Forms.Label()
        Me.label_2238 = New System.Windows.Forms.Label()
        Me.label_status_tla = New System.Windows.Forms.Label()
        Me.label_status_2238 = New System.Windows.Forms.Label()
        Me.button_query = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'label_tla
        '
        Me.label_tla.AutoSize = True
        Me.label_tla.Location = New System.Drawing.Point(12, 15)
        Me.label_tla.Text = "FOnline: The Life After"
        '
        'label_2238
        '
        Me.label_2238.AutoSize = True
        Me.label_2238.Location = New System.Drawing.Point(12, 40)
        Me.label_2238.Text = "FOnline: 2238"
        '
        'label_status_tla
        '
        Me.label_status_tla.AutoSize = True
        Me.label_status_tla.Location = New System.Drawing.Point(180, 15)
        Me.label_status_tla.Text = "-"
        '
        'label_status_2238
        '
        Me.label_status_2238.AutoSize = True
        Me.label_status_2238.Location = New System.Drawing.Point(180, 40)
        Me.label_status_2238.Text = "-"
        '
        'button_query
        '
        Me.button_query.Location = New System.Drawing.Point(12, 70)
        Me.button_query.Size = New System.Drawing.Size(240, 25)
        Me.button_query.Text = "Status abfragen"
        '
        'mainform
        '
        Me.ClientSize = New System.Drawing.Size(264, 107)
        Me.Controls.Add(Me.label_tla)
        Me.Controls.Add(Me.label_2238)
        Me.Controls.Add(Me.label_status_tla)
        Me.Controls.Add(Me.label_status_2238)
        Me.Controls.Add(Me.button_query)
        Me.Text = "FOnline Tool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents label_tla As System.Windows.Forms.Label
    Friend WithEvents label_2238 As System.Windows.Forms.Label
    Friend WithEvents label_status_tla As System.Windows.Forms.Label
    Friend WithEvents label_status_2238 As System.Windows.Forms.Label
    Friend WithEvents button_query As System.Windows.Forms.Button
End Class
