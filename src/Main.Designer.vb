<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.bSendNow = New System.Windows.Forms.Button
        Me.QueryTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cbAddresses = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lNbSent = New System.Windows.Forms.Label
        Me.lLastSent = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'bSendNow
        '
        Me.bSendNow.Location = New System.Drawing.Point(204, 95)
        Me.bSendNow.Name = "bSendNow"
        Me.bSendNow.Size = New System.Drawing.Size(75, 23)
        Me.bSendNow.TabIndex = 0
        Me.bSendNow.Text = "Send now!"
        Me.bSendNow.UseVisualStyleBackColor = True
        '
        'QueryTimer
        '
        Me.QueryTimer.Enabled = True
        Me.QueryTimer.Interval = 60000
        '
        'cbAddresses
        '
        Me.cbAddresses.FormattingEnabled = True
        Me.cbAddresses.Location = New System.Drawing.Point(28, 97)
        Me.cbAddresses.Name = "cbAddresses"
        Me.cbAddresses.Size = New System.Drawing.Size(170, 21)
        Me.cbAddresses.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Source IPv4 Address:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Send IGMPv2 General Query to all hosts (224.0.0.1)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "IGMPv2 packets are sent twice for reliability."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "IGMPv2 queries are sent every minute."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(222, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "SELBEREX SARL - 2010 - Cysaren RENVILOR"
        '
        'lNbSent
        '
        Me.lNbSent.AutoSize = True
        Me.lNbSent.Location = New System.Drawing.Point(28, 135)
        Me.lNbSent.Name = "lNbSent"
        Me.lNbSent.Size = New System.Drawing.Size(87, 13)
        Me.lNbSent.TabIndex = 7
        Me.lNbSent.Text = "Nothing sent yet!"
        '
        'lLastSent
        '
        Me.lLastSent.AutoSize = True
        Me.lLastSent.Location = New System.Drawing.Point(28, 158)
        Me.lLastSent.Name = "lLastSent"
        Me.lLastSent.Size = New System.Drawing.Size(87, 13)
        Me.lLastSent.TabIndex = 8
        Me.lLastSent.Text = "Nothing sent yet!"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 219)
        Me.Controls.Add(Me.lLastSent)
        Me.Controls.Add(Me.lNbSent)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbAddresses)
        Me.Controls.Add(Me.bSendNow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.Text = "SELBEREX - Simple IGMP Querier"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bSendNow As System.Windows.Forms.Button
    Friend WithEvents QueryTimer As System.Windows.Forms.Timer
    Friend WithEvents cbAddresses As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lNbSent As System.Windows.Forms.Label
    Friend WithEvents lLastSent As System.Windows.Forms.Label

End Class
