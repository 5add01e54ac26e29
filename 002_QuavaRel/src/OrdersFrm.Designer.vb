<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrdersFrm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OrderLbl = New System.Windows.Forms.Label()
        Me.txtOrder = New System.Windows.Forms.Label()
        Me.OrderDateLbl = New System.Windows.Forms.Label()
        Me.dtpOrdDate = New System.Windows.Forms.Label()
        Me.RequiredByLbl = New System.Windows.Forms.Label()
        Me.dtpReqBy = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCustRef = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblGlass = New System.Windows.Forms.Label()
        Me.cmbGlass = New System.Windows.Forms.ComboBox()
        Me.lblGlass2 = New System.Windows.Forms.Label()
        Me.cmbGlass2 = New System.Windows.Forms.ComboBox()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.WidthTxt = New System.Windows.Forms.TextBox()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.LengthTxt = New System.Windows.Forms.TextBox()
        Me.lblShape = New System.Windows.Forms.Label()
        Me.shapenobx1 = New System.Windows.Forms.NumericUpDown()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.grdLines = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.btnOpenOrder = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.labelStatus = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.shapenobx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OrderLbl)
        Me.GroupBox1.Controls.Add(Me.txtOrder)
        Me.GroupBox1.Controls.Add(Me.OrderDateLbl)
        Me.GroupBox1.Controls.Add(Me.dtpOrdDate)
        Me.GroupBox1.Controls.Add(Me.RequiredByLbl)
        Me.GroupBox1.Controls.Add(Me.dtpReqBy)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCustRef)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDescr)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 110)
        Me.GroupBox1.Text = "Order"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'OrderLbl
        '
        Me.OrderLbl.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.OrderLbl.Location = New System.Drawing.Point(11, 22)
        Me.OrderLbl.Size = New System.Drawing.Size(100, 16)
        Me.OrderLbl.Text = "Order No"
        Me.OrderLbl.Name = "OrderLbl"
        Me.OrderLbl.TabIndex = 1
        '
        'txtOrder
        '
        Me.txtOrder.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtOrder.Location = New System.Drawing.Point(122, 22)
        Me.txtOrder.Size = New System.Drawing.Size(97, 16)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.TabIndex = 2
        '
        'OrderDateLbl
        '
        Me.OrderDateLbl.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.OrderDateLbl.Location = New System.Drawing.Point(230, 22)
        Me.OrderDateLbl.Size = New System.Drawing.Size(90, 16)
        Me.OrderDateLbl.Text = "Order Date"
        Me.OrderDateLbl.Name = "OrderDateLbl"
        Me.OrderDateLbl.TabIndex = 3
        '
        'dtpOrdDate
        '
        Me.dtpOrdDate.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.dtpOrdDate.Location = New System.Drawing.Point(325, 22)
        Me.dtpOrdDate.Size = New System.Drawing.Size(97, 16)
        Me.dtpOrdDate.Name = "dtpOrdDate"
        Me.dtpOrdDate.TabIndex = 4
        '
        'RequiredByLbl
        '
        Me.RequiredByLbl.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.RequiredByLbl.Location = New System.Drawing.Point(440, 22)
        Me.RequiredByLbl.Size = New System.Drawing.Size(95, 16)
        Me.RequiredByLbl.Text = "Required By"
        Me.RequiredByLbl.Name = "RequiredByLbl"
        Me.RequiredByLbl.TabIndex = 5
        '
        'dtpReqBy
        '
        Me.dtpReqBy.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.dtpReqBy.Location = New System.Drawing.Point(540, 18)
        Me.dtpReqBy.Size = New System.Drawing.Size(110, 23)
        Me.dtpReqBy.CustomFormat = "dd/MM/yy"
        Me.dtpReqBy.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReqBy.Name = "dtpReqBy"
        Me.dtpReqBy.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(11, 52)
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.Text = "Cust Ref"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 7
        '
        'txtCustRef
        '
        Me.txtCustRef.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtCustRef.Location = New System.Drawing.Point(122, 48)
        Me.txtCustRef.Size = New System.Drawing.Size(528, 23)
        Me.txtCustRef.MaxLength = 50
        Me.txtCustRef.Name = "txtCustRef"
        Me.txtCustRef.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(11, 82)
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Description"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 9
        '
        'txtDescr
        '
        Me.txtDescr.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtDescr.Location = New System.Drawing.Point(122, 78)
        Me.txtDescr.Size = New System.Drawing.Size(528, 23)
        Me.txtDescr.MaxLength = 100
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblGlass)
        Me.GroupBox2.Controls.Add(Me.cmbGlass)
        Me.GroupBox2.Controls.Add(Me.lblGlass2)
        Me.GroupBox2.Controls.Add(Me.cmbGlass2)
        Me.GroupBox2.Controls.Add(Me.lblPosition)
        Me.GroupBox2.Controls.Add(Me.txtPosition)
        Me.GroupBox2.Controls.Add(Me.lblQty)
        Me.GroupBox2.Controls.Add(Me.txtQty)
        Me.GroupBox2.Controls.Add(Me.lblWidth)
        Me.GroupBox2.Controls.Add(Me.WidthTxt)
        Me.GroupBox2.Controls.Add(Me.lblLength)
        Me.GroupBox2.Controls.Add(Me.LengthTxt)
        Me.GroupBox2.Controls.Add(Me.lblShape)
        Me.GroupBox2.Controls.Add(Me.shapenobx1)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 72)
        Me.GroupBox2.Text = "Line"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 11
        '
        'lblGlass
        '
        Me.lblGlass.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblGlass.Location = New System.Drawing.Point(11, 18)
        Me.lblGlass.Size = New System.Drawing.Size(170, 16)
        Me.lblGlass.Text = "Glass"
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.TabIndex = 12
        '
        'cmbGlass
        '
        Me.cmbGlass.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbGlass.Location = New System.Drawing.Point(11, 38)
        Me.cmbGlass.Size = New System.Drawing.Size(170, 23)
        Me.cmbGlass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGlass.Name = "cmbGlass"
        Me.cmbGlass.TabIndex = 13
        '
        'lblGlass2
        '
        Me.lblGlass2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblGlass2.Location = New System.Drawing.Point(189, 18)
        Me.lblGlass2.Size = New System.Drawing.Size(170, 16)
        Me.lblGlass2.Text = "Glass 2"
        Me.lblGlass2.Name = "lblGlass2"
        Me.lblGlass2.TabIndex = 14
        '
        'cmbGlass2
        '
        Me.cmbGlass2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbGlass2.Location = New System.Drawing.Point(189, 38)
        Me.cmbGlass2.Size = New System.Drawing.Size(170, 23)
        Me.cmbGlass2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGlass2.Name = "cmbGlass2"
        Me.cmbGlass2.TabIndex = 15
        '
        'lblPosition
        '
        Me.lblPosition.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblPosition.Location = New System.Drawing.Point(367, 18)
        Me.lblPosition.Size = New System.Drawing.Size(120, 16)
        Me.lblPosition.Text = "Position"
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.TabIndex = 16
        '
        'txtPosition
        '
        Me.txtPosition.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtPosition.Location = New System.Drawing.Point(367, 38)
        Me.txtPosition.Size = New System.Drawing.Size(120, 23)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.TabIndex = 17
        '
        'lblQty
        '
        Me.lblQty.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblQty.Location = New System.Drawing.Point(495, 18)
        Me.lblQty.Size = New System.Drawing.Size(70, 16)
        Me.lblQty.Text = "Quantity"
        Me.lblQty.Name = "lblQty"
        Me.lblQty.TabIndex = 18
        '
        'txtQty
        '
        Me.txtQty.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtQty.Location = New System.Drawing.Point(495, 38)
        Me.txtQty.Size = New System.Drawing.Size(70, 23)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.TabIndex = 19
        '
        'lblWidth
        '
        Me.lblWidth.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblWidth.Location = New System.Drawing.Point(573, 18)
        Me.lblWidth.Size = New System.Drawing.Size(70, 16)
        Me.lblWidth.Text = "Width"
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.TabIndex = 20
        '
        'WidthTxt
        '
        Me.WidthTxt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.WidthTxt.Location = New System.Drawing.Point(573, 38)
        Me.WidthTxt.Size = New System.Drawing.Size(70, 23)
        Me.WidthTxt.Name = "WidthTxt"
        Me.WidthTxt.TabIndex = 21
        '
        'lblLength
        '
        Me.lblLength.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblLength.Location = New System.Drawing.Point(651, 18)
        Me.lblLength.Size = New System.Drawing.Size(70, 16)
        Me.lblLength.Text = "Length"
        Me.lblLength.Name = "lblLength"
        Me.lblLength.TabIndex = 22
        '
        'LengthTxt
        '
        Me.LengthTxt.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.LengthTxt.Location = New System.Drawing.Point(651, 38)
        Me.LengthTxt.Size = New System.Drawing.Size(70, 23)
        Me.LengthTxt.Name = "LengthTxt"
        Me.LengthTxt.TabIndex = 23
        '
        'lblShape
        '
        Me.lblShape.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblShape.Location = New System.Drawing.Point(729, 18)
        Me.lblShape.Size = New System.Drawing.Size(60, 16)
        Me.lblShape.Text = "Shape"
        Me.lblShape.Name = "lblShape"
        Me.lblShape.TabIndex = 24
        '
        'shapenobx1
        '
        Me.shapenobx1.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.shapenobx1.Location = New System.Drawing.Point(729, 38)
        Me.shapenobx1.Size = New System.Drawing.Size(60, 23)
        Me.shapenobx1.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.shapenobx1.Name = "shapenobx1"
        Me.shapenobx1.TabIndex = 25
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.Location = New System.Drawing.Point(807, 34)
        Me.btnAdd.Size = New System.Drawing.Size(100, 31)
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 26
        '
        'grdLines
        '
        Me.grdLines.Location = New System.Drawing.Point(12, 196)
        Me.grdLines.Size = New System.Drawing.Size(1000, 330)
        Me.grdLines.Name = "grdLines"
        Me.grdLines.TabIndex = 27
        '
        'btnOpenOrder
        '
        Me.btnOpenOrder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnOpenOrder.Location = New System.Drawing.Point(12, 534)
        Me.btnOpenOrder.Size = New System.Drawing.Size(100, 31)
        Me.btnOpenOrder.Text = "&Open Order"
        Me.btnOpenOrder.Name = "btnOpenOrder"
        Me.btnOpenOrder.TabIndex = 28
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSave.Location = New System.Drawing.Point(700, 534)
        Me.btnSave.Size = New System.Drawing.Size(100, 31)
        Me.btnSave.Text = "&Save"
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 29
        '
        'btnSend
        '
        Me.btnSend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSend.Location = New System.Drawing.Point(806, 534)
        Me.btnSend.Size = New System.Drawing.Size(100, 31)
        Me.btnSend.Text = "S&end"
        Me.btnSend.Name = "btnSend"
        Me.btnSend.TabIndex = 30
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnClose.Location = New System.Drawing.Point(912, 534)
        Me.btnClose.Size = New System.Drawing.Size(100, 31)
        Me.btnClose.Text = "&Close"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 31
        '
        'labelStatus
        '
        Me.labelStatus.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.labelStatus.Location = New System.Drawing.Point(120, 541)
        Me.labelStatus.Size = New System.Drawing.Size(570, 16)
        Me.labelStatus.Name = "labelStatus"
        Me.labelStatus.TabIndex = 32
        '
        'OrdersFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1025, 575)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grdLines)
        Me.Controls.Add(Me.btnOpenOrder)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.labelStatus)
        Me.Name = "OrdersFrm"
        Me.Text = "New Order"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.shapenobx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OrderLbl As System.Windows.Forms.Label
    Friend WithEvents txtOrder As System.Windows.Forms.Label
    Friend WithEvents OrderDateLbl As System.Windows.Forms.Label
    Friend WithEvents dtpOrdDate As System.Windows.Forms.Label
    Friend WithEvents RequiredByLbl As System.Windows.Forms.Label
    Friend WithEvents dtpReqBy As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCustRef As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGlass As System.Windows.Forms.Label
    Friend WithEvents cmbGlass As System.Windows.Forms.ComboBox
    Friend WithEvents lblGlass2 As System.Windows.Forms.Label
    Friend WithEvents cmbGlass2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents WidthTxt As System.Windows.Forms.TextBox
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents LengthTxt As System.Windows.Forms.TextBox
    Friend WithEvents lblShape As System.Windows.Forms.Label
    Friend WithEvents shapenobx1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdLines As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents btnOpenOrder As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents labelStatus As System.Windows.Forms.Label
End Class
