Partial Class SoftwareVerReset
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    Friend WithEvents txtSAVer As System.Windows.Forms.TextBox
    Friend WithEvents btnSAFind As System.Windows.Forms.Button
    Friend WithEvents btnSAReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCAVer As System.Windows.Forms.Button
    Friend WithEvents txtCAVer As System.Windows.Forms.TextBox
    Friend WithEvents btnCAReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnSAFind = New System.Windows.Forms.Button
        Me.txtSAVer = New System.Windows.Forms.TextBox
        Me.btnSAReset = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCAVer = New System.Windows.Forms.Button
        Me.txtCAVer = New System.Windows.Forms.TextBox
        Me.btnCAReset = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSAFind
        '
        Me.btnSAFind.Location = New System.Drawing.Point(26, 25)
        Me.btnSAFind.Name = "btnSAFind"
        Me.btnSAFind.Size = New System.Drawing.Size(152, 23)
        Me.btnSAFind.TabIndex = 0
        Me.btnSAFind.Text = "Get Script Assist Version"
        '
        'txtSAVer
        '
        Me.txtSAVer.Location = New System.Drawing.Point(26, 58)
        Me.txtSAVer.Name = "txtSAVer"
        Me.txtSAVer.Size = New System.Drawing.Size(152, 20)
        Me.txtSAVer.TabIndex = 1
        Me.txtSAVer.Text = ""
        '
        'btnSAReset
        '
        Me.btnSAReset.Enabled = False
        Me.btnSAReset.Location = New System.Drawing.Point(26, 88)
        Me.btnSAReset.Name = "btnSAReset"
        Me.btnSAReset.Size = New System.Drawing.Size(152, 23)
        Me.btnSAReset.TabIndex = 2
        Me.btnSAReset.Text = "Reset Version Number"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSAFind)
        Me.GroupBox1.Controls.Add(Me.txtSAVer)
        Me.GroupBox1.Controls.Add(Me.btnSAReset)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 131)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Script Assist"
        '
        'btnCAVer
        '
        Me.btnCAVer.Location = New System.Drawing.Point(252, 38)
        Me.btnCAVer.Name = "btnCAVer"
        Me.btnCAVer.Size = New System.Drawing.Size(167, 23)
        Me.btnCAVer.TabIndex = 4
        Me.btnCAVer.Text = "Get Compound Assist Version"
        '
        'txtCAVer
        '
        Me.txtCAVer.Location = New System.Drawing.Point(252, 71)
        Me.txtCAVer.Name = "txtCAVer"
        Me.txtCAVer.Size = New System.Drawing.Size(167, 20)
        Me.txtCAVer.TabIndex = 5
        Me.txtCAVer.Text = ""
        '
        'btnCAReset
        '
        Me.btnCAReset.Enabled = False
        Me.btnCAReset.Location = New System.Drawing.Point(252, 101)
        Me.btnCAReset.Name = "btnCAReset"
        Me.btnCAReset.Size = New System.Drawing.Size(167, 23)
        Me.btnCAReset.TabIndex = 6
        Me.btnCAReset.Text = "Reset Version Number"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(227, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(212, 131)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Compound Assist"
        '
        'SoftwareVerReset
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 154)
        Me.Controls.Add(Me.btnCAReset)
        Me.Controls.Add(Me.txtCAVer)
        Me.Controls.Add(Me.btnCAVer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "SoftwareVerReset"
        Me.Text = "Software Version Reset "
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
