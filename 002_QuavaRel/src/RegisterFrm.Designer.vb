<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegisterFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents CustIDtxt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OrderStLbl As System.Windows.Forms.Label
    Friend WithEvents strCustomername As System.Windows.Forms.TextBox
    Friend WithEvents Customer_name As System.Windows.Forms.Label
    Friend WithEvents utorderlb As System.Windows.Forms.Label
    Friend WithEvents utorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents OrderNum As System.Windows.Forms.NumericUpDown
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegisterFrm))
        Me.btnOk = New System.Windows.Forms.Button
        Me.CustIDtxt = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OrderStLbl = New System.Windows.Forms.Label
        Me.OrderNum = New System.Windows.Forms.NumericUpDown
        Me.strCustomername = New System.Windows.Forms.TextBox
        Me.Customer_name = New System.Windows.Forms.Label
        Me.utorderlb = New System.Windows.Forms.Label
        Me.utorder = New System.Windows.Forms.NumericUpDown
        CType(Me.OrderNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(174, 81)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(57, 35)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "&Ok"
        '
        'CustIDtxt
        '
        Me.CustIDtxt.Location = New System.Drawing.Point(88, 8)
        Me.CustIDtxt.Name = "CustIDtxt"
        Me.CustIDtxt.Size = New System.Drawing.Size(148, 20)
        Me.CustIDtxt.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Customer ID"
        '
        'OrderStLbl
        '
        Me.OrderStLbl.Location = New System.Drawing.Point(0, 72)
        Me.OrderStLbl.Name = "OrderStLbl"
        Me.OrderStLbl.Size = New System.Drawing.Size(82, 13)
        Me.OrderStLbl.TabIndex = 4
        Me.OrderStLbl.Text = "Start Order From"
        '
        'OrderNum
        '
        Me.OrderNum.Location = New System.Drawing.Point(88, 70)
        Me.OrderNum.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.OrderNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.OrderNum.Name = "OrderNum"
        Me.OrderNum.Size = New System.Drawing.Size(71, 20)
        Me.OrderNum.TabIndex = 3
        Me.OrderNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'strCustomername
        '
        Me.strCustomername.Location = New System.Drawing.Point(88, 37)
        Me.strCustomername.Name = "strCustomername"
        Me.strCustomername.Size = New System.Drawing.Size(148, 20)
        Me.strCustomername.TabIndex = 2
        '
        'Customer_name
        '
        Me.Customer_name.AutoSize = True
        Me.Customer_name.Location = New System.Drawing.Point(0, 40)
        Me.Customer_name.Name = "Customer_name"
        Me.Customer_name.Size = New System.Drawing.Size(82, 13)
        Me.Customer_name.TabIndex = 7
        Me.Customer_name.Text = "Customer Name"
        '
        'utorderlb
        '
        Me.utorderlb.AutoSize = True
        Me.utorderlb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.utorderlb.Location = New System.Drawing.Point(0, 104)
        Me.utorderlb.Name = "utorderlb"
        Me.utorderlb.Size = New System.Drawing.Size(53, 16)
        Me.utorderlb.TabIndex = 9
        Me.utorderlb.Text = "Utorder"
        '
        'utorder
        '
        Me.utorder.Location = New System.Drawing.Point(88, 100)
        Me.utorder.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.utorder.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.utorder.Name = "utorder"
        Me.utorder.Size = New System.Drawing.Size(71, 20)
        Me.utorder.TabIndex = 4
        Me.utorder.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RegisterFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(243, 128)
        Me.Controls.Add(Me.utorder)
        Me.Controls.Add(Me.utorderlb)
        Me.Controls.Add(Me.Customer_name)
        Me.Controls.Add(Me.strCustomername)
        Me.Controls.Add(Me.OrderNum)
        Me.Controls.Add(Me.OrderStLbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CustIDtxt)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegisterFrm"
        Me.Text = "Customer Registration"
        CType(Me.OrderNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
