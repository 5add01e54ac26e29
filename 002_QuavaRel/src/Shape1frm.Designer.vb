<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Shape1frm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Shape1frm))
        Me.shape1 = New System.Windows.Forms.PictureBox
        Me.Ltxt = New System.Windows.Forms.TextBox
        Me.htxt = New System.Windows.Forms.TextBox
        Me.h1txt = New System.Windows.Forms.TextBox
        Me.OKbtn = New System.Windows.Forms.Button
        Me.Llb = New System.Windows.Forms.Label
        Me.hlb = New System.Windows.Forms.Label
        Me.h1lb = New System.Windows.Forms.Label
        Me.l1txt = New System.Windows.Forms.TextBox
        Me.l1lb = New System.Windows.Forms.Label
        Me.RLB = New System.Windows.Forms.Label
        Me.RTXT = New System.Windows.Forms.TextBox
        Me.R1TXT = New System.Windows.Forms.TextBox
        Me.R1LB = New System.Windows.Forms.Label
        Me.R2LB = New System.Windows.Forms.Label
        Me.R2TXT = New System.Windows.Forms.TextBox
        Me.R3TXT = New System.Windows.Forms.TextBox
        Me.R3LB = New System.Windows.Forms.Label
        Me.L2TXT = New System.Windows.Forms.TextBox
        Me.L2LB = New System.Windows.Forms.Label
        Me.h2lb = New System.Windows.Forms.Label
        Me.h2txt = New System.Windows.Forms.TextBox
        Me.tabbtn = New System.Windows.Forms.Button
        Me.CANCEL = New System.Windows.Forms.Button
        CType(Me.shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shape1
        '
        Me.shape1.InitialImage = Nothing
        Me.shape1.Location = New System.Drawing.Point(40, 17)
        Me.shape1.Name = "shape1"
        Me.shape1.Size = New System.Drawing.Size(166, 163)
        Me.shape1.TabIndex = 1
        Me.shape1.TabStop = False
        '
        'Ltxt
        '
        Me.Ltxt.AcceptsReturn = True
        Me.Ltxt.AcceptsTab = True
        Me.Ltxt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Ltxt.Location = New System.Drawing.Point(261, 29)
        Me.Ltxt.Name = "Ltxt"
        Me.Ltxt.Size = New System.Drawing.Size(54, 23)
        Me.Ltxt.TabIndex = 0
        Me.Ltxt.Text = "0"
        Me.Ltxt.Visible = False
        '
        'htxt
        '
        Me.htxt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.htxt.Location = New System.Drawing.Point(375, 29)
        Me.htxt.Name = "htxt"
        Me.htxt.Size = New System.Drawing.Size(54, 23)
        Me.htxt.TabIndex = 1
        Me.htxt.Text = "0"
        Me.htxt.Visible = False
        '
        'h1txt
        '
        Me.h1txt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.h1txt.Location = New System.Drawing.Point(375, 58)
        Me.h1txt.Name = "h1txt"
        Me.h1txt.Size = New System.Drawing.Size(54, 23)
        Me.h1txt.TabIndex = 4
        Me.h1txt.Text = "0"
        Me.h1txt.Visible = False
        '
        'OKbtn
        '
        Me.OKbtn.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.OKbtn.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.OKbtn.Location = New System.Drawing.Point(70, 210)
        Me.OKbtn.Name = "OKbtn"
        Me.OKbtn.Size = New System.Drawing.Size(89, 35)
        Me.OKbtn.TabIndex = 10
        Me.OKbtn.Text = "Ok"
        Me.OKbtn.UseVisualStyleBackColor = True
        '
        'Llb
        '
        Me.Llb.AutoSize = True
        Me.Llb.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Llb.Location = New System.Drawing.Point(231, 32)
        Me.Llb.Name = "Llb"
        Me.Llb.Size = New System.Drawing.Size(15, 16)
        Me.Llb.TabIndex = 6
        Me.Llb.Text = "L"
        Me.Llb.Visible = False
        '
        'hlb
        '
        Me.hlb.AutoSize = True
        Me.hlb.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.hlb.Location = New System.Drawing.Point(345, 32)
        Me.hlb.Name = "hlb"
        Me.hlb.Size = New System.Drawing.Size(17, 16)
        Me.hlb.TabIndex = 7
        Me.hlb.Text = "H"
        Me.hlb.Visible = False
        '
        'h1lb
        '
        Me.h1lb.AutoSize = True
        Me.h1lb.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.h1lb.Location = New System.Drawing.Point(345, 61)
        Me.h1lb.Name = "h1lb"
        Me.h1lb.Size = New System.Drawing.Size(25, 16)
        Me.h1lb.TabIndex = 8
        Me.h1lb.Text = "H1"
        Me.h1lb.Visible = False
        '
        'l1txt
        '
        Me.l1txt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.l1txt.Location = New System.Drawing.Point(261, 59)
        Me.l1txt.Name = "l1txt"
        Me.l1txt.Size = New System.Drawing.Size(54, 23)
        Me.l1txt.TabIndex = 3
        Me.l1txt.Text = "0"
        Me.l1txt.Visible = False
        '
        'l1lb
        '
        Me.l1lb.AutoSize = True
        Me.l1lb.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.l1lb.Location = New System.Drawing.Point(231, 62)
        Me.l1lb.Name = "l1lb"
        Me.l1lb.Size = New System.Drawing.Size(23, 16)
        Me.l1lb.TabIndex = 10
        Me.l1lb.Text = "L1"
        Me.l1lb.Visible = False
        '
        'RLB
        '
        Me.RLB.AutoSize = True
        Me.RLB.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.RLB.Location = New System.Drawing.Point(453, 32)
        Me.RLB.Name = "RLB"
        Me.RLB.Size = New System.Drawing.Size(16, 16)
        Me.RLB.TabIndex = 11
        Me.RLB.Text = "R"
        Me.RLB.Visible = False
        '
        'RTXT
        '
        Me.RTXT.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.RTXT.Location = New System.Drawing.Point(485, 29)
        Me.RTXT.Name = "RTXT"
        Me.RTXT.Size = New System.Drawing.Size(57, 23)
        Me.RTXT.TabIndex = 2
        Me.RTXT.Text = "0"
        Me.RTXT.Visible = False
        '
        'R1TXT
        '
        Me.R1TXT.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.R1TXT.Location = New System.Drawing.Point(485, 59)
        Me.R1TXT.Name = "R1TXT"
        Me.R1TXT.Size = New System.Drawing.Size(57, 23)
        Me.R1TXT.TabIndex = 5
        Me.R1TXT.Text = "0"
        Me.R1TXT.Visible = False
        '
        'R1LB
        '
        Me.R1LB.AutoSize = True
        Me.R1LB.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.R1LB.Location = New System.Drawing.Point(453, 62)
        Me.R1LB.Name = "R1LB"
        Me.R1LB.Size = New System.Drawing.Size(24, 16)
        Me.R1LB.TabIndex = 14
        Me.R1LB.Text = "R1"
        Me.R1LB.Visible = False
        '
        'R2LB
        '
        Me.R2LB.AutoSize = True
        Me.R2LB.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.R2LB.Location = New System.Drawing.Point(453, 91)
        Me.R2LB.Name = "R2LB"
        Me.R2LB.Size = New System.Drawing.Size(24, 16)
        Me.R2LB.TabIndex = 15
        Me.R2LB.Text = "R2"
        Me.R2LB.Visible = False
        '
        'R2TXT
        '
        Me.R2TXT.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.R2TXT.Location = New System.Drawing.Point(485, 88)
        Me.R2TXT.Name = "R2TXT"
        Me.R2TXT.Size = New System.Drawing.Size(57, 23)
        Me.R2TXT.TabIndex = 8
        Me.R2TXT.Text = "0"
        Me.R2TXT.Visible = False
        '
        'R3TXT
        '
        Me.R3TXT.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.R3TXT.Location = New System.Drawing.Point(485, 117)
        Me.R3TXT.Name = "R3TXT"
        Me.R3TXT.Size = New System.Drawing.Size(57, 23)
        Me.R3TXT.TabIndex = 9
        Me.R3TXT.Text = "0"
        Me.R3TXT.Visible = False
        '
        'R3LB
        '
        Me.R3LB.AutoSize = True
        Me.R3LB.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.R3LB.Location = New System.Drawing.Point(453, 120)
        Me.R3LB.Name = "R3LB"
        Me.R3LB.Size = New System.Drawing.Size(24, 16)
        Me.R3LB.TabIndex = 18
        Me.R3LB.Text = "R3"
        Me.R3LB.Visible = False
        '
        'L2TXT
        '
        Me.L2TXT.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.L2TXT.Location = New System.Drawing.Point(261, 88)
        Me.L2TXT.Name = "L2TXT"
        Me.L2TXT.Size = New System.Drawing.Size(54, 23)
        Me.L2TXT.TabIndex = 6
        Me.L2TXT.Text = "0"
        Me.L2TXT.Visible = False
        '
        'L2LB
        '
        Me.L2LB.AutoSize = True
        Me.L2LB.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.L2LB.Location = New System.Drawing.Point(231, 91)
        Me.L2LB.Name = "L2LB"
        Me.L2LB.Size = New System.Drawing.Size(23, 16)
        Me.L2LB.TabIndex = 20
        Me.L2LB.Text = "L2"
        Me.L2LB.Visible = False
        '
        'h2lb
        '
        Me.h2lb.AutoSize = True
        Me.h2lb.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.h2lb.Location = New System.Drawing.Point(345, 91)
        Me.h2lb.Name = "h2lb"
        Me.h2lb.Size = New System.Drawing.Size(25, 16)
        Me.h2lb.TabIndex = 21
        Me.h2lb.Text = "H2"
        Me.h2lb.Visible = False
        '
        'h2txt
        '
        Me.h2txt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.h2txt.Location = New System.Drawing.Point(375, 88)
        Me.h2txt.Name = "h2txt"
        Me.h2txt.Size = New System.Drawing.Size(54, 23)
        Me.h2txt.TabIndex = 7
        Me.h2txt.Text = "0"
        Me.h2txt.Visible = False
        '
        'tabbtn
        '
        Me.tabbtn.BackColor = System.Drawing.Color.Transparent
        Me.tabbtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tabbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tabbtn.FlatAppearance.BorderSize = 0
        Me.tabbtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tabbtn.Location = New System.Drawing.Point(291, 210)
        Me.tabbtn.Name = "tabbtn"
        Me.tabbtn.Size = New System.Drawing.Size(10, 10)
        Me.tabbtn.TabIndex = 22
        Me.tabbtn.TabStop = False
        Me.tabbtn.UseVisualStyleBackColor = False
        '
        'CANCEL
        '
        Me.CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANCEL.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.CANCEL.Location = New System.Drawing.Point(226, 210)
        Me.CANCEL.Name = "CANCEL"
        Me.CANCEL.Size = New System.Drawing.Size(89, 35)
        Me.CANCEL.TabIndex = 11
        Me.CANCEL.Text = "Cancel"
        Me.CANCEL.UseVisualStyleBackColor = True
        '
        'Shape1frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.CANCEL
        Me.ClientSize = New System.Drawing.Size(554, 257)
        Me.Controls.Add(Me.CANCEL)
        Me.Controls.Add(Me.tabbtn)
        Me.Controls.Add(Me.h2txt)
        Me.Controls.Add(Me.h2lb)
        Me.Controls.Add(Me.L2LB)
        Me.Controls.Add(Me.L2TXT)
        Me.Controls.Add(Me.R3LB)
        Me.Controls.Add(Me.R3TXT)
        Me.Controls.Add(Me.R2TXT)
        Me.Controls.Add(Me.R2LB)
        Me.Controls.Add(Me.R1LB)
        Me.Controls.Add(Me.R1TXT)
        Me.Controls.Add(Me.RTXT)
        Me.Controls.Add(Me.RLB)
        Me.Controls.Add(Me.l1lb)
        Me.Controls.Add(Me.l1txt)
        Me.Controls.Add(Me.h1lb)
        Me.Controls.Add(Me.hlb)
        Me.Controls.Add(Me.Llb)
        Me.Controls.Add(Me.OKbtn)
        Me.Controls.Add(Me.h1txt)
        Me.Controls.Add(Me.htxt)
        Me.Controls.Add(Me.Ltxt)
        Me.Controls.Add(Me.shape1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Shape1frm"
        Me.Text = "Shapes 1"
        CType(Me.shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents shape1 As System.Windows.Forms.PictureBox
    Friend WithEvents Ltxt As System.Windows.Forms.TextBox
    Friend WithEvents htxt As System.Windows.Forms.TextBox
    Friend WithEvents h1txt As System.Windows.Forms.TextBox
    Friend WithEvents OKbtn As System.Windows.Forms.Button
    Friend WithEvents Llb As System.Windows.Forms.Label
    Friend WithEvents hlb As System.Windows.Forms.Label
    Friend WithEvents h1lb As System.Windows.Forms.Label
    Friend WithEvents l1txt As System.Windows.Forms.TextBox
    Friend WithEvents l1lb As System.Windows.Forms.Label
    Friend WithEvents RLB As System.Windows.Forms.Label
    Friend WithEvents RTXT As System.Windows.Forms.TextBox
    Friend WithEvents R1TXT As System.Windows.Forms.TextBox
    Friend WithEvents R1LB As System.Windows.Forms.Label
    Friend WithEvents R2LB As System.Windows.Forms.Label
    Friend WithEvents R2TXT As System.Windows.Forms.TextBox
    Friend WithEvents R3TXT As System.Windows.Forms.TextBox
    Friend WithEvents R3LB As System.Windows.Forms.Label
    Friend WithEvents L2TXT As System.Windows.Forms.TextBox
    Friend WithEvents L2LB As System.Windows.Forms.Label
    Friend WithEvents h2lb As System.Windows.Forms.Label
    Friend WithEvents h2txt As System.Windows.Forms.TextBox
    Friend WithEvents tabbtn As System.Windows.Forms.Button
    Friend WithEvents CANCEL As System.Windows.Forms.Button
End Class
