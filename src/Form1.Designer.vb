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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.picNoPic = New System.Windows.Forms.PictureBox()
        Me.picCurrCover = New System.Windows.Forms.PictureBox()
        Me.flpCovers = New System.Windows.Forms.FlowLayoutPanel()
        Me.lvPdfs = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pdfReader = New AxAcroPDFLib.AxAcroPDF()
        Me.myTimer = New System.Windows.Forms.Timer(Me.components)
        Me.picCovers = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.picCoversUp = New System.Windows.Forms.PictureBox()
        Me.picCoversDown = New System.Windows.Forms.PictureBox()
        Me.picListUp = New System.Windows.Forms.PictureBox()
        Me.picListDown = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.picList = New System.Windows.Forms.PictureBox()
        Me.btnAddCoupon = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblMonth1 = New System.Windows.Forms.Label()
        Me.lblMonth2 = New System.Windows.Forms.Label()
        Me.lblMonth3 = New System.Windows.Forms.Label()
        Me.lblMonth4 = New System.Windows.Forms.Label()
        Me.lblMonth5 = New System.Windows.Forms.Label()
        Me.lblMonth6 = New System.Windows.Forms.Label()
        Me.lblMonth7 = New System.Windows.Forms.Label()
        Me.lblMonth8 = New System.Windows.Forms.Label()
        Me.lblMonth9 = New System.Windows.Forms.Label()
        Me.lblMonth10 = New System.Windows.Forms.Label()
        Me.lblMonth11 = New System.Windows.Forms.Label()
        Me.lblMonth12 = New System.Windows.Forms.Label()
        Me.lblMonth0 = New System.Windows.Forms.Label()
        Me.panelMonths = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMagTitle = New System.Windows.Forms.Label()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblPartNum = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMagDate = New System.Windows.Forms.Label()
        Me.grpDownload = New System.Windows.Forms.GroupBox()
        Me.btnRestartDownloading = New System.Windows.Forms.Button()
        Me.myLogoutTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnLogout = New System.Windows.Forms.Button()
        Me.lblLoginText = New System.Windows.Forms.Label()
        Me.lblLoginCount = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnBack2Mag = New System.Windows.Forms.Button()
        CType(Me.picNoPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCurrCover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdfReader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCovers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCoversUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCoversDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picListUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picListDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMonths.SuspendLayout()
        Me.grpDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(14, 174)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(138, 21)
        Me.cmbYear.TabIndex = 38
        Me.cmbYear.Visible = False
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.ForeColor = System.Drawing.Color.White
        Me.lblYear.Location = New System.Drawing.Point(14, 148)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(75, 16)
        Me.lblYear.TabIndex = 39
        Me.lblYear.Text = "اختر السنة"
        Me.lblYear.Visible = False
        '
        'picNoPic
        '
        Me.picNoPic.Image = CType(resources.GetObject("picNoPic.Image"), System.Drawing.Image)
        Me.picNoPic.Location = New System.Drawing.Point(271, 40)
        Me.picNoPic.Name = "picNoPic"
        Me.picNoPic.Size = New System.Drawing.Size(217, 280)
        Me.picNoPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNoPic.TabIndex = 68
        Me.picNoPic.TabStop = False
        Me.picNoPic.Visible = False
        '
        'picCurrCover
        '
        Me.picCurrCover.Image = CType(resources.GetObject("picCurrCover.Image"), System.Drawing.Image)
        Me.picCurrCover.Location = New System.Drawing.Point(522, 39)
        Me.picCurrCover.Name = "picCurrCover"
        Me.picCurrCover.Size = New System.Drawing.Size(217, 280)
        Me.picCurrCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCurrCover.TabIndex = 69
        Me.picCurrCover.TabStop = False
        Me.picCurrCover.Visible = False
        '
        'flpCovers
        '
        Me.flpCovers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpCovers.AutoScroll = True
        Me.flpCovers.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.flpCovers.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.flpCovers.Location = New System.Drawing.Point(8, 39)
        Me.flpCovers.Name = "flpCovers"
        Me.flpCovers.Size = New System.Drawing.Size(1262, 684)
        Me.flpCovers.TabIndex = 67
        Me.flpCovers.Visible = False
        '
        'lvPdfs
        '
        Me.lvPdfs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPdfs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvPdfs.FullRowSelect = True
        Me.lvPdfs.Location = New System.Drawing.Point(8, 39)
        Me.lvPdfs.MultiSelect = False
        Me.lvPdfs.Name = "lvPdfs"
        Me.lvPdfs.RightToLeftLayout = True
        Me.lvPdfs.Size = New System.Drawing.Size(1262, 683)
        Me.lvPdfs.TabIndex = 70
        Me.lvPdfs.UseCompatibleStateImageBehavior = False
        Me.lvPdfs.View = System.Windows.Forms.View.Details
        Me.lvPdfs.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "التاريخ"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "العنوان"
        Me.ColumnHeader3.Width = 400
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "الوصف"
        Me.ColumnHeader4.Width = 750
        '
        'pdfReader
        '
        Me.pdfReader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdfReader.Enabled = True
        Me.pdfReader.Location = New System.Drawing.Point(8, 39)
        Me.pdfReader.Name = "pdfReader"
        Me.pdfReader.OcxState = CType(resources.GetObject("pdfReader.OcxState"), System.Windows.Forms.AxHost.State)
        Me.pdfReader.Size = New System.Drawing.Size(1262, 684)
        Me.pdfReader.TabIndex = 73
        Me.pdfReader.Visible = False
        '
        'myTimer
        '
        Me.myTimer.Interval = 300
        '
        'picCovers
        '
        Me.picCovers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCovers.Image = CType(resources.GetObject("picCovers.Image"), System.Drawing.Image)
        Me.picCovers.Location = New System.Drawing.Point(141, -1)
        Me.picCovers.Name = "picCovers"
        Me.picCovers.Size = New System.Drawing.Size(45, 40)
        Me.picCovers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCovers.TabIndex = 74
        Me.picCovers.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(100, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 26)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "أغلفة/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Covers"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picCoversUp
        '
        Me.picCoversUp.Image = CType(resources.GetObject("picCoversUp.Image"), System.Drawing.Image)
        Me.picCoversUp.Location = New System.Drawing.Point(153, 607)
        Me.picCoversUp.Name = "picCoversUp"
        Me.picCoversUp.Size = New System.Drawing.Size(45, 40)
        Me.picCoversUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCoversUp.TabIndex = 76
        Me.picCoversUp.TabStop = False
        Me.picCoversUp.Visible = False
        '
        'picCoversDown
        '
        Me.picCoversDown.Image = CType(resources.GetObject("picCoversDown.Image"), System.Drawing.Image)
        Me.picCoversDown.Location = New System.Drawing.Point(153, 640)
        Me.picCoversDown.Name = "picCoversDown"
        Me.picCoversDown.Size = New System.Drawing.Size(45, 40)
        Me.picCoversDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCoversDown.TabIndex = 77
        Me.picCoversDown.TabStop = False
        Me.picCoversDown.Visible = False
        '
        'picListUp
        '
        Me.picListUp.Image = CType(resources.GetObject("picListUp.Image"), System.Drawing.Image)
        Me.picListUp.Location = New System.Drawing.Point(12, 607)
        Me.picListUp.Name = "picListUp"
        Me.picListUp.Size = New System.Drawing.Size(45, 40)
        Me.picListUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picListUp.TabIndex = 78
        Me.picListUp.TabStop = False
        Me.picListUp.Visible = False
        '
        'picListDown
        '
        Me.picListDown.Image = CType(resources.GetObject("picListDown.Image"), System.Drawing.Image)
        Me.picListDown.Location = New System.Drawing.Point(12, 640)
        Me.picListDown.Name = "picListDown"
        Me.picListDown.Size = New System.Drawing.Size(45, 40)
        Me.picListDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picListDown.TabIndex = 79
        Me.picListDown.TabStop = False
        Me.picListDown.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 26)
        Me.Label16.TabIndex = 80
        Me.Label16.Text = "لائحة/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "List"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picList
        '
        Me.picList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picList.Image = CType(resources.GetObject("picList.Image"), System.Drawing.Image)
        Me.picList.Location = New System.Drawing.Point(41, -1)
        Me.picList.Name = "picList"
        Me.picList.Size = New System.Drawing.Size(45, 40)
        Me.picList.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picList.TabIndex = 81
        Me.picList.TabStop = False
        '
        'btnAddCoupon
        '
        Me.btnAddCoupon.Location = New System.Drawing.Point(68, 647)
        Me.btnAddCoupon.Name = "btnAddCoupon"
        Me.btnAddCoupon.Size = New System.Drawing.Size(75, 23)
        Me.btnAddCoupon.TabIndex = 84
        Me.btnAddCoupon.Text = "إضافة كوبون"
        Me.btnAddCoupon.UseVisualStyleBackColor = True
        Me.btnAddCoupon.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(164, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(164, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(164, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 79
        Me.Label5.Text = "3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(164, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "4"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(164, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(164, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "6"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(164, 208)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "7"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(164, 237)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 16)
        Me.Label13.TabIndex = 84
        Me.Label13.Text = "8"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(164, 267)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "9"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(156, 297)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 86
        Me.Label11.Text = "10"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(156, 325)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "11"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(156, 354)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "12"
        '
        'lblMonth1
        '
        Me.lblMonth1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth1.ForeColor = System.Drawing.Color.White
        Me.lblMonth1.Location = New System.Drawing.Point(-5, 35)
        Me.lblMonth1.Name = "lblMonth1"
        Me.lblMonth1.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth1.TabIndex = 90
        Me.lblMonth1.Tag = "1"
        Me.lblMonth1.Text = "كانون الثاني / يناير"
        '
        'lblMonth2
        '
        Me.lblMonth2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth2.ForeColor = System.Drawing.Color.White
        Me.lblMonth2.Location = New System.Drawing.Point(-5, 63)
        Me.lblMonth2.Name = "lblMonth2"
        Me.lblMonth2.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth2.TabIndex = 91
        Me.lblMonth2.Tag = "2"
        Me.lblMonth2.Text = "شباط / فبراير"
        '
        'lblMonth3
        '
        Me.lblMonth3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth3.ForeColor = System.Drawing.Color.White
        Me.lblMonth3.Location = New System.Drawing.Point(-5, 92)
        Me.lblMonth3.Name = "lblMonth3"
        Me.lblMonth3.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth3.TabIndex = 92
        Me.lblMonth3.Tag = "3"
        Me.lblMonth3.Text = "آذار / مارس"
        '
        'lblMonth4
        '
        Me.lblMonth4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth4.ForeColor = System.Drawing.Color.White
        Me.lblMonth4.Location = New System.Drawing.Point(-5, 121)
        Me.lblMonth4.Name = "lblMonth4"
        Me.lblMonth4.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth4.TabIndex = 93
        Me.lblMonth4.Tag = "4"
        Me.lblMonth4.Text = "نيسان / أبريل"
        '
        'lblMonth5
        '
        Me.lblMonth5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth5.ForeColor = System.Drawing.Color.White
        Me.lblMonth5.Location = New System.Drawing.Point(-5, 150)
        Me.lblMonth5.Name = "lblMonth5"
        Me.lblMonth5.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth5.TabIndex = 94
        Me.lblMonth5.Tag = "5"
        Me.lblMonth5.Text = "أيار / مايو"
        '
        'lblMonth6
        '
        Me.lblMonth6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth6.ForeColor = System.Drawing.Color.White
        Me.lblMonth6.Location = New System.Drawing.Point(-5, 179)
        Me.lblMonth6.Name = "lblMonth6"
        Me.lblMonth6.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth6.TabIndex = 95
        Me.lblMonth6.Tag = "6"
        Me.lblMonth6.Text = "حزيران / يونيو"
        '
        'lblMonth7
        '
        Me.lblMonth7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth7.ForeColor = System.Drawing.Color.White
        Me.lblMonth7.Location = New System.Drawing.Point(-5, 208)
        Me.lblMonth7.Name = "lblMonth7"
        Me.lblMonth7.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth7.TabIndex = 96
        Me.lblMonth7.Tag = "7"
        Me.lblMonth7.Text = "تموز / يوليو"
        '
        'lblMonth8
        '
        Me.lblMonth8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth8.ForeColor = System.Drawing.Color.White
        Me.lblMonth8.Location = New System.Drawing.Point(-5, 237)
        Me.lblMonth8.Name = "lblMonth8"
        Me.lblMonth8.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth8.TabIndex = 97
        Me.lblMonth8.Tag = "8"
        Me.lblMonth8.Text = "آب / أغسطس"
        '
        'lblMonth9
        '
        Me.lblMonth9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth9.ForeColor = System.Drawing.Color.White
        Me.lblMonth9.Location = New System.Drawing.Point(-5, 267)
        Me.lblMonth9.Name = "lblMonth9"
        Me.lblMonth9.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth9.TabIndex = 98
        Me.lblMonth9.Tag = "9"
        Me.lblMonth9.Text = "أيلول / سبتمبر"
        '
        'lblMonth10
        '
        Me.lblMonth10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth10.ForeColor = System.Drawing.Color.White
        Me.lblMonth10.Location = New System.Drawing.Point(-5, 297)
        Me.lblMonth10.Name = "lblMonth10"
        Me.lblMonth10.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth10.TabIndex = 99
        Me.lblMonth10.Tag = "10"
        Me.lblMonth10.Text = "تشرين الأول / أكتوبر"
        '
        'lblMonth11
        '
        Me.lblMonth11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth11.ForeColor = System.Drawing.Color.White
        Me.lblMonth11.Location = New System.Drawing.Point(-4, 325)
        Me.lblMonth11.Name = "lblMonth11"
        Me.lblMonth11.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth11.TabIndex = 100
        Me.lblMonth11.Tag = "11"
        Me.lblMonth11.Text = "تشرين الثاني / نوفمبر"
        '
        'lblMonth12
        '
        Me.lblMonth12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth12.ForeColor = System.Drawing.Color.White
        Me.lblMonth12.Location = New System.Drawing.Point(-4, 354)
        Me.lblMonth12.Name = "lblMonth12"
        Me.lblMonth12.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth12.TabIndex = 101
        Me.lblMonth12.Tag = "12"
        Me.lblMonth12.Text = "كانون الأول / ديسمبر"
        '
        'lblMonth0
        '
        Me.lblMonth0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth0.ForeColor = System.Drawing.Color.White
        Me.lblMonth0.Location = New System.Drawing.Point(-4, 6)
        Me.lblMonth0.Name = "lblMonth0"
        Me.lblMonth0.Size = New System.Drawing.Size(145, 20)
        Me.lblMonth0.TabIndex = 102
        Me.lblMonth0.Tag = "0"
        Me.lblMonth0.Text = "كل الأشهر"
        '
        'panelMonths
        '
        Me.panelMonths.Controls.Add(Me.lblMonth0)
        Me.panelMonths.Controls.Add(Me.lblMonth12)
        Me.panelMonths.Controls.Add(Me.lblMonth11)
        Me.panelMonths.Controls.Add(Me.lblMonth10)
        Me.panelMonths.Controls.Add(Me.lblMonth9)
        Me.panelMonths.Controls.Add(Me.lblMonth8)
        Me.panelMonths.Controls.Add(Me.lblMonth7)
        Me.panelMonths.Controls.Add(Me.lblMonth6)
        Me.panelMonths.Controls.Add(Me.lblMonth5)
        Me.panelMonths.Controls.Add(Me.lblMonth4)
        Me.panelMonths.Controls.Add(Me.lblMonth3)
        Me.panelMonths.Controls.Add(Me.lblMonth2)
        Me.panelMonths.Controls.Add(Me.lblMonth1)
        Me.panelMonths.Controls.Add(Me.Label9)
        Me.panelMonths.Controls.Add(Me.Label10)
        Me.panelMonths.Controls.Add(Me.Label11)
        Me.panelMonths.Controls.Add(Me.Label12)
        Me.panelMonths.Controls.Add(Me.Label13)
        Me.panelMonths.Controls.Add(Me.Label14)
        Me.panelMonths.Controls.Add(Me.Label8)
        Me.panelMonths.Controls.Add(Me.Label7)
        Me.panelMonths.Controls.Add(Me.Label6)
        Me.panelMonths.Controls.Add(Me.Label5)
        Me.panelMonths.Controls.Add(Me.Label4)
        Me.panelMonths.Controls.Add(Me.Label3)
        Me.panelMonths.Location = New System.Drawing.Point(14, 217)
        Me.panelMonths.Name = "panelMonths"
        Me.panelMonths.Size = New System.Drawing.Size(184, 377)
        Me.panelMonths.TabIndex = 71
        Me.panelMonths.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(531, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "تنزيل:"
        '
        'lblMagTitle
        '
        Me.lblMagTitle.Location = New System.Drawing.Point(270, 16)
        Me.lblMagTitle.Name = "lblMagTitle"
        Me.lblMagTitle.Size = New System.Drawing.Size(260, 15)
        Me.lblMagTitle.TabIndex = 6
        Me.lblMagTitle.Text = "إسم الكتاب"
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(91, 16)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(40, 15)
        Me.lblProgress.TabIndex = 7
        Me.lblProgress.Text = "النسبة المئوية"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(6, 13)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "إلغاء التنزيل"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblPartNum
        '
        Me.lblPartNum.Location = New System.Drawing.Point(183, 16)
        Me.lblPartNum.Name = "lblPartNum"
        Me.lblPartNum.Size = New System.Drawing.Size(70, 15)
        Me.lblPartNum.TabIndex = 9
        Me.lblPartNum.Text = "الجزء الحالي"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(129, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "اكتمل:"
        '
        'lblMagDate
        '
        Me.lblMagDate.Location = New System.Drawing.Point(311, 18)
        Me.lblMagDate.Name = "lblMagDate"
        Me.lblMagDate.Size = New System.Drawing.Size(111, 13)
        Me.lblMagDate.TabIndex = 11
        Me.lblMagDate.Text = "تاريخ الكتاب"
        Me.lblMagDate.Visible = False
        '
        'grpDownload
        '
        Me.grpDownload.Controls.Add(Me.lblMagDate)
        Me.grpDownload.Controls.Add(Me.Label2)
        Me.grpDownload.Controls.Add(Me.lblPartNum)
        Me.grpDownload.Controls.Add(Me.btnCancel)
        Me.grpDownload.Controls.Add(Me.lblProgress)
        Me.grpDownload.Controls.Add(Me.lblMagTitle)
        Me.grpDownload.Controls.Add(Me.Label1)
        Me.grpDownload.ForeColor = System.Drawing.Color.White
        Me.grpDownload.Location = New System.Drawing.Point(336, 3)
        Me.grpDownload.Name = "grpDownload"
        Me.grpDownload.Size = New System.Drawing.Size(572, 36)
        Me.grpDownload.TabIndex = 37
        Me.grpDownload.TabStop = False
        Me.grpDownload.Text = "مزامنة الملفات"
        Me.grpDownload.Visible = False
        '
        'btnRestartDownloading
        '
        Me.btnRestartDownloading.Location = New System.Drawing.Point(826, 15)
        Me.btnRestartDownloading.Name = "btnRestartDownloading"
        Me.btnRestartDownloading.Size = New System.Drawing.Size(83, 23)
        Me.btnRestartDownloading.TabIndex = 87
        Me.btnRestartDownloading.Text = "معاودة التنزيل"
        Me.btnRestartDownloading.UseVisualStyleBackColor = True
        Me.btnRestartDownloading.Visible = False
        '
        'myLogoutTimer
        '
        Me.myLogoutTimer.Interval = 3600000
        '
        'btnLogout
        '
        Me.btnLogout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogout.Location = New System.Drawing.Point(1192, 9)
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Size = New System.Drawing.Size(75, 22)
        Me.btnLogout.TabIndex = 88
        Me.btnLogout.Text = "إنهاء / Exit"
        Me.btnLogout.UseVisualStyleBackColor = True
        '
        'lblLoginText
        '
        Me.lblLoginText.AutoSize = True
        Me.lblLoginText.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblLoginText.ForeColor = System.Drawing.Color.White
        Me.lblLoginText.Location = New System.Drawing.Point(916, 5)
        Me.lblLoginText.Name = "lblLoginText"
        Me.lblLoginText.Size = New System.Drawing.Size(126, 26)
        Me.lblLoginText.TabIndex = 89
        Me.lblLoginText.Text = "عدد مرات تسجيل الدخول:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count of logins:"
        Me.lblLoginText.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblLoginText.Visible = False
        '
        'lblLoginCount
        '
        Me.lblLoginCount.AutoSize = True
        Me.lblLoginCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblLoginCount.ForeColor = System.Drawing.Color.White
        Me.lblLoginCount.Location = New System.Drawing.Point(1041, 12)
        Me.lblLoginCount.Name = "lblLoginCount"
        Me.lblLoginCount.Size = New System.Drawing.Size(51, 13)
        Me.lblLoginCount.TabIndex = 90
        Me.lblLoginCount.Text = "Label18"
        Me.lblLoginCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLoginCount.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(1098, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Powered by:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(1111, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "evravik.example"
        '
        'btnBack2Mag
        '
        Me.btnBack2Mag.Location = New System.Drawing.Point(203, 9)
        Me.btnBack2Mag.Name = "btnBack2Mag"
        Me.btnBack2Mag.Size = New System.Drawing.Size(117, 23)
        Me.btnBack2Mag.TabIndex = 96
        Me.btnBack2Mag.Text = "عودة إلى / Return to"
        Me.btnBack2Mag.UseVisualStyleBackColor = True
        Me.btnBack2Mag.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1270, 726)
        Me.Controls.Add(Me.btnBack2Mag)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblLoginCount)
        Me.Controls.Add(Me.lblLoginText)
        Me.Controls.Add(Me.btnLogout)
        Me.Controls.Add(Me.btnRestartDownloading)
        Me.Controls.Add(Me.btnAddCoupon)
        Me.Controls.Add(Me.picList)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.picListDown)
        Me.Controls.Add(Me.picListUp)
        Me.Controls.Add(Me.picCoversDown)
        Me.Controls.Add(Me.picCoversUp)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.picCovers)
        Me.Controls.Add(Me.pdfReader)
        Me.Controls.Add(Me.picNoPic)
        Me.Controls.Add(Me.picCurrCover)
        Me.Controls.Add(Me.flpCovers)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.lvPdfs)
        Me.Controls.Add(Me.panelMonths)
        Me.Controls.Add(Me.grpDownload)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1278, 760)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "elraRix"
        CType(Me.picNoPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCurrCover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdfReader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCovers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCoversUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCoversDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picListUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picListDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMonths.ResumeLayout(False)
        Me.panelMonths.PerformLayout()
        Me.grpDownload.ResumeLayout(False)
        Me.grpDownload.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents picNoPic As System.Windows.Forms.PictureBox
    Friend WithEvents picCurrCover As System.Windows.Forms.PictureBox
    Friend WithEvents flpCovers As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lvPdfs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pdfReader As AxAcroPDFLib.AxAcroPDF
    Friend WithEvents myTimer As System.Windows.Forms.Timer
    Friend WithEvents picCovers As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents picCoversUp As System.Windows.Forms.PictureBox
    Friend WithEvents picCoversDown As System.Windows.Forms.PictureBox
    Friend WithEvents picListUp As System.Windows.Forms.PictureBox
    Friend WithEvents picListDown As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents picList As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddCoupon As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMonth1 As System.Windows.Forms.Label
    Friend WithEvents lblMonth2 As System.Windows.Forms.Label
    Friend WithEvents lblMonth3 As System.Windows.Forms.Label
    Friend WithEvents lblMonth4 As System.Windows.Forms.Label
    Friend WithEvents lblMonth5 As System.Windows.Forms.Label
    Friend WithEvents lblMonth6 As System.Windows.Forms.Label
    Friend WithEvents lblMonth7 As System.Windows.Forms.Label
    Friend WithEvents lblMonth8 As System.Windows.Forms.Label
    Friend WithEvents lblMonth9 As System.Windows.Forms.Label
    Friend WithEvents lblMonth10 As System.Windows.Forms.Label
    Friend WithEvents lblMonth11 As System.Windows.Forms.Label
    Friend WithEvents lblMonth12 As System.Windows.Forms.Label
    Friend WithEvents lblMonth0 As System.Windows.Forms.Label
    Friend WithEvents panelMonths As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMagTitle As System.Windows.Forms.Label
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblPartNum As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMagDate As System.Windows.Forms.Label
    Friend WithEvents grpDownload As System.Windows.Forms.GroupBox
    Friend WithEvents btnRestartDownloading As System.Windows.Forms.Button
    Friend WithEvents myLogoutTimer As System.Windows.Forms.Timer
    Friend WithEvents btnLogout As System.Windows.Forms.Button
    Friend WithEvents lblLoginText As System.Windows.Forms.Label
    Friend WithEvents lblLoginCount As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnBack2Mag As System.Windows.Forms.Button

End Class
