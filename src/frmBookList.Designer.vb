<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBookList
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
        Me.lblSelectBooksAra = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblSelectBooksEng = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.myIDsAra = New System.Windows.Forms.CheckedListBox()
        Me.myFlagsAra = New System.Windows.Forms.CheckedListBox()
        Me.myIDsEng = New System.Windows.Forms.CheckedListBox()
        Me.myFlagsEng = New System.Windows.Forms.CheckedListBox()
        Me.myLVAra = New System.Windows.Forms.ListView()
        Me.myLVEng = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblSelectBooksAra
        '
        Me.lblSelectBooksAra.AutoSize = True
        Me.lblSelectBooksAra.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectBooksAra.ForeColor = System.Drawing.Color.Blue
        Me.lblSelectBooksAra.Location = New System.Drawing.Point(450, 20)
        Me.lblSelectBooksAra.Name = "lblSelectBooksAra"
        Me.lblSelectBooksAra.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSelectBooksAra.Size = New System.Drawing.Size(273, 17)
        Me.lblSelectBooksAra.TabIndex = 0
        Me.lblSelectBooksAra.Text = "اختر اللغة لكل من الكتب الالكترونية التالية"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(12, 389)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "موافق / OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblSelectBooksEng
        '
        Me.lblSelectBooksEng.AutoSize = True
        Me.lblSelectBooksEng.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectBooksEng.ForeColor = System.Drawing.Color.Blue
        Me.lblSelectBooksEng.Location = New System.Drawing.Point(12, 22)
        Me.lblSelectBooksEng.Name = "lblSelectBooksEng"
        Me.lblSelectBooksEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectBooksEng.Size = New System.Drawing.Size(368, 17)
        Me.lblSelectBooksEng.TabIndex = 7
        Me.lblSelectBooksEng.Text = "Select the language for each of the following ebooks"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(9, 353)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(371, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "This is a one-time selection and cannot be changed in the future."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(391, 353)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(335, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "هذا الاختيار يستخدم لمرة واحدة فقط، ولا يمكن تغييره مرة أخرى."
        '
        'myIDsAra
        '
        Me.myIDsAra.BackColor = System.Drawing.SystemColors.Control
        Me.myIDsAra.CheckOnClick = True
        Me.myIDsAra.FormattingEnabled = True
        Me.myIDsAra.Location = New System.Drawing.Point(640, 45)
        Me.myIDsAra.Name = "myIDsAra"
        Me.myIDsAra.Size = New System.Drawing.Size(84, 19)
        Me.myIDsAra.TabIndex = 11
        Me.myIDsAra.Visible = False
        '
        'myFlagsAra
        '
        Me.myFlagsAra.BackColor = System.Drawing.SystemColors.Control
        Me.myFlagsAra.CheckOnClick = True
        Me.myFlagsAra.FormattingEnabled = True
        Me.myFlagsAra.Location = New System.Drawing.Point(550, 45)
        Me.myFlagsAra.Name = "myFlagsAra"
        Me.myFlagsAra.Size = New System.Drawing.Size(84, 19)
        Me.myFlagsAra.TabIndex = 12
        Me.myFlagsAra.Visible = False
        '
        'myIDsEng
        '
        Me.myIDsEng.BackColor = System.Drawing.SystemColors.Control
        Me.myIDsEng.CheckOnClick = True
        Me.myIDsEng.FormattingEnabled = True
        Me.myIDsEng.Location = New System.Drawing.Point(13, 45)
        Me.myIDsEng.Name = "myIDsEng"
        Me.myIDsEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myIDsEng.Size = New System.Drawing.Size(75, 19)
        Me.myIDsEng.TabIndex = 13
        Me.myIDsEng.Visible = False
        '
        'myFlagsEng
        '
        Me.myFlagsEng.BackColor = System.Drawing.SystemColors.Control
        Me.myFlagsEng.CheckOnClick = True
        Me.myFlagsEng.FormattingEnabled = True
        Me.myFlagsEng.Location = New System.Drawing.Point(94, 45)
        Me.myFlagsEng.Name = "myFlagsEng"
        Me.myFlagsEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myFlagsEng.Size = New System.Drawing.Size(88, 19)
        Me.myFlagsEng.TabIndex = 14
        Me.myFlagsEng.Visible = False
        '
        'myLVAra
        '
        Me.myLVAra.BackColor = System.Drawing.SystemColors.Control
        Me.myLVAra.CheckBoxes = True
        Me.myLVAra.Location = New System.Drawing.Point(373, 89)
        Me.myLVAra.Name = "myLVAra"
        Me.myLVAra.RightToLeftLayout = True
        Me.myLVAra.Size = New System.Drawing.Size(350, 244)
        Me.myLVAra.TabIndex = 15
        Me.myLVAra.UseCompatibleStateImageBehavior = False
        Me.myLVAra.View = System.Windows.Forms.View.List
        '
        'myLVEng
        '
        Me.myLVEng.BackColor = System.Drawing.SystemColors.Control
        Me.myLVEng.CheckBoxes = True
        Me.myLVEng.Location = New System.Drawing.Point(12, 89)
        Me.myLVEng.Name = "myLVEng"
        Me.myLVEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myLVEng.Size = New System.Drawing.Size(350, 244)
        Me.myLVEng.TabIndex = 16
        Me.myLVEng.UseCompatibleStateImageBehavior = False
        Me.myLVEng.View = System.Windows.Forms.View.List
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(568, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "الكتب المعيارية باللغة العربية"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(12, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(151, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Standard Books in English"
        '
        'frmBookList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 424)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.myLVEng)
        Me.Controls.Add(Me.myLVAra)
        Me.Controls.Add(Me.myFlagsEng)
        Me.Controls.Add(Me.myIDsEng)
        Me.Controls.Add(Me.myFlagsAra)
        Me.Controls.Add(Me.myIDsAra)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblSelectBooksEng)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblSelectBooksAra)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBookList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " اختيار الكتب الالكترونية / eBooks Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSelectBooksAra As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblSelectBooksEng As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents myIDsAra As System.Windows.Forms.CheckedListBox
    Friend WithEvents myFlagsAra As System.Windows.Forms.CheckedListBox
    Friend WithEvents myIDsEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents myFlagsEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents myLVAra As System.Windows.Forms.ListView
    Friend WithEvents myLVEng As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
