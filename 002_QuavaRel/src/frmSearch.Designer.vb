<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.HeaderLbl = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtShapeNo = New System.Windows.Forms.NumericUpDown
        Me.txtOrderNo = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtCustRef = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGlass = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpReqFrom = New System.Windows.Forms.DateTimePicker
        Me.dtpReqTo = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.OrderDateLbl = New System.Windows.Forms.Label
        Me.dtpOdateFrom = New System.Windows.Forms.DateTimePicker
        Me.dtpODateTo = New System.Windows.Forms.DateTimePicker
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdClear = New System.Windows.Forms.Button
        Me.grd = New AxMSFlexGridLib.AxMSFlexGrid
        Me.lblMsg = New System.Windows.Forms.Label
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtShapeNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderLbl
        '
        Me.HeaderLbl.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.HeaderLbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.HeaderLbl.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.HeaderLbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HeaderLbl.Location = New System.Drawing.Point(1, 1)
        Me.HeaderLbl.Name = "HeaderLbl"
        Me.HeaderLbl.Size = New System.Drawing.Size(1002, 40)
        Me.HeaderLbl.TabIndex = 2
        Me.HeaderLbl.Text = "QuavaRel search order screen"
        Me.HeaderLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtShapeNo)
        Me.GroupBox1.Controls.Add(Me.txtOrderNo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 71)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Order Details"
        '
        'Label2
        '
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Order No."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(6, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 20)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "Shape No."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShapeNo
        '
        Me.txtShapeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtShapeNo.Location = New System.Drawing.Point(73, 43)
        Me.txtShapeNo.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.txtShapeNo.Name = "txtShapeNo"
        Me.txtShapeNo.Size = New System.Drawing.Size(113, 22)
        Me.txtShapeNo.TabIndex = 114
        '
        'txtOrderNo
        '
        Me.txtOrderNo.AutoCompleteCustomSource.AddRange(New String() {"1234567"})
        Me.txtOrderNo.HideSelection = False
        Me.txtOrderNo.Location = New System.Drawing.Point(73, 19)
        Me.txtOrderNo.MaxLength = 25
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(113, 20)
        Me.txtOrderNo.TabIndex = 113
        Me.txtOrderNo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCustRef)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtGlass)
        Me.GroupBox2.Location = New System.Drawing.Point(206, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(287, 71)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Item Details"
        '
        'txtCustRef
        '
        Me.txtCustRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtCustRef.HideSelection = False
        Me.txtCustRef.Location = New System.Drawing.Point(67, 19)
        Me.txtCustRef.MaxLength = 100
        Me.txtCustRef.Name = "txtCustRef"
        Me.txtCustRef.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtCustRef.Size = New System.Drawing.Size(214, 22)
        Me.txtCustRef.TabIndex = 107
        '
        'Label6
        '
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(9, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 20)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Cust Ref."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(9, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 20)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Glass"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGlass
        '
        Me.txtGlass.AllowDrop = True
        Me.txtGlass.DropDownHeight = 250
        Me.txtGlass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtGlass.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtGlass.IntegralHeight = False
        Me.txtGlass.Location = New System.Drawing.Point(67, 43)
        Me.txtGlass.MaxLength = 40
        Me.txtGlass.MinimumSize = New System.Drawing.Size(40, 0)
        Me.txtGlass.Name = "txtGlass"
        Me.txtGlass.Size = New System.Drawing.Size(214, 24)
        Me.txtGlass.Sorted = True
        Me.txtGlass.TabIndex = 108
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.dtpReqFrom)
        Me.GroupBox6.Controls.Add(Me.dtpReqTo)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.OrderDateLbl)
        Me.GroupBox6.Controls.Add(Me.dtpOdateFrom)
        Me.GroupBox6.Controls.Add(Me.dtpODateTo)
        Me.GroupBox6.Location = New System.Drawing.Point(497, 47)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(391, 71)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Date"
        '
        'Label5
        '
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(8, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 20)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "Required By"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(251, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "To"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpReqFrom
        '
        Me.dtpReqFrom.CustomFormat = "dd/MM/yyyy"
        Me.dtpReqFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReqFrom.Location = New System.Drawing.Point(131, 43)
        Me.dtpReqFrom.MaxDate = New Date(2046, 9, 30, 0, 0, 0, 0)
        Me.dtpReqFrom.MinDate = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpReqFrom.Name = "dtpReqFrom"
        Me.dtpReqFrom.ShowCheckBox = True
        Me.dtpReqFrom.Size = New System.Drawing.Size(104, 20)
        Me.dtpReqFrom.TabIndex = 118
        Me.dtpReqFrom.TabStop = False
        Me.dtpReqFrom.Value = New Date(2006, 10, 3, 0, 0, 0, 0)
        '
        'dtpReqTo
        '
        Me.dtpReqTo.CustomFormat = "dd/MM/yyyy"
        Me.dtpReqTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReqTo.Location = New System.Drawing.Point(284, 41)
        Me.dtpReqTo.MaxDate = New Date(2046, 9, 30, 0, 0, 0, 0)
        Me.dtpReqTo.MinDate = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpReqTo.Name = "dtpReqTo"
        Me.dtpReqTo.ShowCheckBox = True
        Me.dtpReqTo.Size = New System.Drawing.Size(101, 20)
        Me.dtpReqTo.TabIndex = 117
        Me.dtpReqTo.TabStop = False
        Me.dtpReqTo.Value = New Date(2006, 10, 3, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 20)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Order Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(95, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "From"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(95, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "From"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrderDateLbl
        '
        Me.OrderDateLbl.AutoSize = True
        Me.OrderDateLbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OrderDateLbl.Location = New System.Drawing.Point(252, 21)
        Me.OrderDateLbl.Name = "OrderDateLbl"
        Me.OrderDateLbl.Size = New System.Drawing.Size(20, 13)
        Me.OrderDateLbl.TabIndex = 116
        Me.OrderDateLbl.Text = "To"
        Me.OrderDateLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpOdateFrom
        '
        Me.dtpOdateFrom.CustomFormat = "dd/MM/yyyy"
        Me.dtpOdateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdateFrom.Location = New System.Drawing.Point(131, 19)
        Me.dtpOdateFrom.MaxDate = New Date(2046, 9, 30, 0, 0, 0, 0)
        Me.dtpOdateFrom.MinDate = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpOdateFrom.Name = "dtpOdateFrom"
        Me.dtpOdateFrom.ShowCheckBox = True
        Me.dtpOdateFrom.Size = New System.Drawing.Size(104, 20)
        Me.dtpOdateFrom.TabIndex = 115
        Me.dtpOdateFrom.TabStop = False
        Me.dtpOdateFrom.Value = New Date(2006, 10, 3, 0, 0, 0, 0)
        '
        'dtpODateTo
        '
        Me.dtpODateTo.CustomFormat = "dd/MM/yyyy"
        Me.dtpODateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpODateTo.Location = New System.Drawing.Point(284, 17)
        Me.dtpODateTo.MaxDate = New Date(2046, 9, 30, 0, 0, 0, 0)
        Me.dtpODateTo.MinDate = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpODateTo.Name = "dtpODateTo"
        Me.dtpODateTo.ShowCheckBox = True
        Me.dtpODateTo.Size = New System.Drawing.Size(101, 20)
        Me.dtpODateTo.TabIndex = 114
        Me.dtpODateTo.TabStop = False
        Me.dtpODateTo.Value = New Date(2006, 10, 3, 0, 0, 0, 0)
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.Location = New System.Drawing.Point(927, 86)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(62, 35)
        Me.cmdSearch.TabIndex = 6
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.cmdSearch, "Search")
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label9.Location = New System.Drawing.Point(0, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(995, 2)
        Me.Label9.TabIndex = 7
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Image = CType(resources.GetObject("cmdClear.Image"), System.Drawing.Image)
        Me.cmdClear.Location = New System.Drawing.Point(927, 47)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(62, 35)
        Me.cmdClear.TabIndex = 6
        Me.cmdClear.Tag = ""
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear Data")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.grd.Location = New System.Drawing.Point(8, 132)
        Me.grd.Name = "grd"
        Me.grd.OcxState = CType(resources.GetObject("grd.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grd.Size = New System.Drawing.Size(986, 383)
        Me.grd.TabIndex = 68
        '
        'lblMsg
        '
        Me.lblMsg.Location = New System.Drawing.Point(10, 135)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(981, 35)
        Me.lblMsg.TabIndex = 69
        Me.lblMsg.Text = "Msg :"
        Me.lblMsg.Visible = False
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.Location = New System.Drawing.Point(816, 557)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(83, 29)
        Me.cmdCopy.TabIndex = 71
        Me.cmdCopy.Tag = "Press ""F5"" for refresh search result"
        Me.cmdCopy.Text = "C&opy"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label11.Location = New System.Drawing.Point(827, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 13)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "Press ""Enter"" for refresh search result"
        Me.Label11.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(727, 557)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 29)
        Me.btnClose.TabIndex = 73
        Me.btnClose.Tag = "Press ""F5"" for refresh search result"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Tool Tip"
        '
        'cmdOpen
        '
        Me.cmdOpen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdOpen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdOpen.Image = CType(resources.GetObject("cmdOpen.Image"), System.Drawing.Image)
        Me.cmdOpen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdOpen.Location = New System.Drawing.Point(905, 557)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(83, 29)
        Me.cmdOpen.TabIndex = 74
        Me.cmdOpen.TabStop = False
        Me.cmdOpen.Tag = ""
        Me.cmdOpen.Text = "&Open"
        Me.cmdOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'frmSearch
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClear
        Me.ClientSize = New System.Drawing.Size(1006, 590)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.HeaderLbl)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.Text = "Search Order"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtShapeNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderLbl As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCustRef As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGlass As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtShapeNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpReqFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpReqTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OrderDateLbl As System.Windows.Forms.Label
    Friend WithEvents dtpOdateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpODateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grd As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents cmdOpenOld As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
End Class
