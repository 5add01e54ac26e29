<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendFile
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendFile))
        Me.dlgOpn = New System.Windows.Forms.OpenFileDialog()
        Me.dtpOrdDateOLD = New System.Windows.Forms.DateTimePicker()
        Me.OrderDateLbl = New System.Windows.Forms.Label()
        Me.OrderLbl = New System.Windows.Forms.Label()
        Me.txtCustRef = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpReqBy = New System.Windows.Forms.DateTimePicker()
        Me.RequiredByLbl = New System.Windows.Forms.Label()
        Me.txtAttach = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAddFile = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dtpOrdDate = New System.Windows.Forms.Label()
        Me.txtOrder = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.grdRecords = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dlgOpn
        '
        Me.dlgOpn.FileName = "OpenFileDialog1"
        '
        'dtpOrdDateOLD
        '
        Me.dtpOrdDateOLD.CustomFormat = "dd/MM/yy"
        Me.dtpOrdDateOLD.Enabled = False
        Me.dtpOrdDateOLD.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.dtpOrdDateOLD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOrdDateOLD.Location = New System.Drawing.Point(122, 42)
        Me.dtpOrdDateOLD.MaxDate = New Date(2046, 9, 30, 0, 0, 0, 0)
        Me.dtpOrdDateOLD.MinDate = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpOrdDateOLD.Name = "dtpOrdDateOLD"
        Me.dtpOrdDateOLD.Size = New System.Drawing.Size(97, 23)
        Me.dtpOrdDateOLD.TabIndex = 84
        Me.dtpOrdDateOLD.TabStop = False
        Me.dtpOrdDateOLD.Value = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpOrdDateOLD.Visible = False
        '
        'OrderDateLbl
        '
        Me.OrderDateLbl.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.OrderDateLbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OrderDateLbl.Location = New System.Drawing.Point(172, 19)
        Me.OrderDateLbl.Name = "OrderDateLbl"
        Me.OrderDateLbl.Size = New System.Drawing.Size(81, 17)
        Me.OrderDateLbl.TabIndex = 85
        Me.OrderDateLbl.Text = "Order Date"
        Me.OrderDateLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrderLbl
        '
        Me.OrderLbl.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.OrderLbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OrderLbl.Location = New System.Drawing.Point(11, 20)
        Me.OrderLbl.Name = "OrderLbl"
        Me.OrderLbl.Size = New System.Drawing.Size(70, 16)
        Me.OrderLbl.TabIndex = 87
        Me.OrderLbl.Text = "Order No"
        Me.OrderLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustRef
        '
        Me.txtCustRef.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtCustRef.HideSelection = False
        Me.txtCustRef.Location = New System.Drawing.Point(122, 71)
        Me.txtCustRef.MaxLength = 100
        Me.txtCustRef.Name = "txtCustRef"
        Me.txtCustRef.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtCustRef.Size = New System.Drawing.Size(428, 23)
        Me.txtCustRef.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(12, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 16)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Cust Ref."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpReqBy
        '
        Me.dtpReqBy.Checked = False
        Me.dtpReqBy.CustomFormat = "dd/MM/yy"
        Me.dtpReqBy.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.dtpReqBy.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReqBy.Location = New System.Drawing.Point(453, 18)
        Me.dtpReqBy.MaxDate = New Date(2046, 1, 31, 0, 0, 0, 0)
        Me.dtpReqBy.MinDate = New Date(2006, 10, 3, 0, 0, 0, 0)
        Me.dtpReqBy.Name = "dtpReqBy"
        Me.dtpReqBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dtpReqBy.Size = New System.Drawing.Size(97, 23)
        Me.dtpReqBy.TabIndex = 0
        Me.dtpReqBy.TabStop = False
        Me.dtpReqBy.Value = New Date(2006, 10, 3, 0, 0, 0, 0)
        '
        'RequiredByLbl
        '
        Me.RequiredByLbl.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.RequiredByLbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RequiredByLbl.Location = New System.Drawing.Point(364, 17)
        Me.RequiredByLbl.Name = "RequiredByLbl"
        Me.RequiredByLbl.Size = New System.Drawing.Size(85, 22)
        Me.RequiredByLbl.TabIndex = 90
        Me.RequiredByLbl.Text = "Required By"
        Me.RequiredByLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAttach
        '
        Me.txtAttach.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtAttach.HideSelection = False
        Me.txtAttach.Location = New System.Drawing.Point(121, 113)
        Me.txtAttach.MaxLength = 100
        Me.txtAttach.Name = "txtAttach"
        Me.txtAttach.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtAttach.Size = New System.Drawing.Size(364, 23)
        Me.txtAttach.TabIndex = 92
        '
        'btnSend
        '
        Me.btnSend.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSend.Image = CType(resources.GetObject("btnSend.Image"), System.Drawing.Image)
        Me.btnSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSend.Location = New System.Drawing.Point(929, 83)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(76, 31)
        Me.btnSend.TabIndex = 4
        Me.btnSend.TabStop = False
        Me.btnSend.Text = "S&end Mail"
        Me.btnSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(11, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Attachment"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(929, 120)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 29)
        Me.btnClose.TabIndex = 5
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "C&lose"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAddFile
        '
        Me.btnAddFile.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAddFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAddFile.Image = My.Resources.Resources.OPEN
        Me.btnAddFile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAddFile.Location = New System.Drawing.Point(489, 108)
        Me.btnAddFile.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddFile.Name = "btnAddFile"
        Me.btnAddFile.Size = New System.Drawing.Size(61, 28)
        Me.btnAddFile.TabIndex = 6
        Me.btnAddFile.TabStop = False
        Me.btnAddFile.Text = "Add"
        Me.btnAddFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnAddFile, "123123123")
        Me.btnAddFile.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClear.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnClear.Image = My.Resources.Resources.Clear
        Me.btnClear.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClear.Location = New System.Drawing.Point(929, 15)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(76, 31)
        Me.btnClear.TabIndex = 2
        Me.btnClear.TabStop = False
        Me.btnClear.Text = "&Clear"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.dtpOrdDate)
        Me.GroupBox2.Controls.Add(Me.txtOrder)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtDescr)
        Me.GroupBox2.Controls.Add(Me.btnClear)
        Me.GroupBox2.Controls.Add(Me.btnAddFile)
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnSend)
        Me.GroupBox2.Controls.Add(Me.txtAttach)
        Me.GroupBox2.Controls.Add(Me.RequiredByLbl)
        Me.GroupBox2.Controls.Add(Me.dtpReqBy)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtCustRef)
        Me.GroupBox2.Controls.Add(Me.OrderLbl)
        Me.GroupBox2.Controls.Add(Me.OrderDateLbl)
        Me.GroupBox2.Controls.Add(Me.dtpOrdDateOLD)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1011, 158)
        Me.GroupBox2.TabIndex = 87
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Order"
        '
        'btnSave
        '
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSave.Image = My.Resources.Resources.save_over
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(928, 48)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(76, 31)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'dtpOrdDate
        '
        Me.dtpOrdDate.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dtpOrdDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtpOrdDate.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.dtpOrdDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtpOrdDate.Location = New System.Drawing.Point(259, 18)
        Me.dtpOrdDate.Name = "dtpOrdDate"
        Me.dtpOrdDate.Size = New System.Drawing.Size(92, 20)
        Me.dtpOrdDate.TabIndex = 101
        Me.dtpOrdDate.Text = "Order No"
        Me.dtpOrdDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrder
        '
        Me.txtOrder.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrder.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtOrder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtOrder.Location = New System.Drawing.Point(87, 18)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.Size = New System.Drawing.Size(78, 20)
        Me.txtOrder.TabIndex = 100
        Me.txtOrder.Text = "Order No"
        Me.txtOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(568, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Description"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescr
        '
        Me.txtDescr.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtDescr.HideSelection = False
        Me.txtDescr.Location = New System.Drawing.Point(571, 41)
        Me.txtDescr.MaxLength = 100
        Me.txtDescr.Multiline = True
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtDescr.Size = New System.Drawing.Size(344, 104)
        Me.txtDescr.TabIndex = 1
        '
        'grdRecords
        '
        Me.grdRecords.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grdRecords.Location = New System.Drawing.Point(12, 176)
        Me.grdRecords.Name = "grdRecords"
        Me.grdRecords.OcxState = CType(resources.GetObject("grdRecords.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grdRecords.Size = New System.Drawing.Size(1008, 317)
        Me.grdRecords.TabIndex = 0
        '
        'frmSendFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1025, 658)
        Me.Controls.Add(Me.grdRecords)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSendFile"
        Me.Text = "Send File Order"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dlgOpn As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dtpOrdDateOLD As System.Windows.Forms.DateTimePicker
    Friend WithEvents OrderDateLbl As System.Windows.Forms.Label
    Friend WithEvents OrderLbl As System.Windows.Forms.Label
    Friend WithEvents txtCustRef As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpReqBy As System.Windows.Forms.DateTimePicker
    Friend WithEvents RequiredByLbl As System.Windows.Forms.Label
    Friend WithEvents txtAttach As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAddFile As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOrder As System.Windows.Forms.Label
    Friend WithEvents dtpOrdDate As System.Windows.Forms.Label
    Friend WithEvents grdRecords As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
