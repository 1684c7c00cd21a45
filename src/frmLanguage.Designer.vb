<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblOneTimeAra = New System.Windows.Forms.Label()
        Me.lblOneTimeEng = New System.Windows.Forms.Label()
        Me.lblSelectBooksEng = New System.Windows.Forms.Label()
        Me.lblSelectBooksAra = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblOptionalBooksEng = New System.Windows.Forms.Label()
        Me.lblOptionalBooksAra = New System.Windows.Forms.Label()
        Me.myStandardTagsAra = New System.Windows.Forms.CheckedListBox()
        Me.myStandardTagsEng = New System.Windows.Forms.CheckedListBox()
        Me.myOptionalTagsAra = New System.Windows.Forms.CheckedListBox()
        Me.myOptionalTagsEng = New System.Windows.Forms.CheckedListBox()
        Me.myStandardFlagAra = New System.Windows.Forms.CheckedListBox()
        Me.myStandardFlagEng = New System.Windows.Forms.CheckedListBox()
        Me.myOptionalFlagAra = New System.Windows.Forms.CheckedListBox()
        Me.myOptionalFlagEng = New System.Windows.Forms.CheckedListBox()
        Me.myStandardEng = New System.Windows.Forms.ListView()
        Me.myStandardAra = New System.Windows.Forms.ListView()
        Me.myOptionalAra = New System.Windows.Forms.ListView()
        Me.myOptionalEng = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(10, 513)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "موافق / OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblOneTimeAra
        '
        Me.lblOneTimeAra.AutoSize = True
        Me.lblOneTimeAra.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblOneTimeAra.ForeColor = System.Drawing.Color.Red
        Me.lblOneTimeAra.Location = New System.Drawing.Point(384, 483)
        Me.lblOneTimeAra.Name = "lblOneTimeAra"
        Me.lblOneTimeAra.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOneTimeAra.Size = New System.Drawing.Size(335, 13)
        Me.lblOneTimeAra.TabIndex = 17
        Me.lblOneTimeAra.Text = "هذا الاختيار يستخدم لمرة واحدة فقط، ولا يمكن تغييره مرة أخرى."
        '
        'lblOneTimeEng
        '
        Me.lblOneTimeEng.AutoSize = True
        Me.lblOneTimeEng.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblOneTimeEng.ForeColor = System.Drawing.Color.Red
        Me.lblOneTimeEng.Location = New System.Drawing.Point(7, 483)
        Me.lblOneTimeEng.Name = "lblOneTimeEng"
        Me.lblOneTimeEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOneTimeEng.Size = New System.Drawing.Size(371, 13)
        Me.lblOneTimeEng.TabIndex = 15
        Me.lblOneTimeEng.Text = "This is a one-time selection and cannot be changed in the future."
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
        Me.lblSelectBooksEng.TabIndex = 14
        Me.lblSelectBooksEng.Text = "Select the language for each of the following ebooks"
        '
        'lblSelectBooksAra
        '
        Me.lblSelectBooksAra.AutoSize = True
        Me.lblSelectBooksAra.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectBooksAra.ForeColor = System.Drawing.Color.Blue
        Me.lblSelectBooksAra.Location = New System.Drawing.Point(450, 22)
        Me.lblSelectBooksAra.Name = "lblSelectBooksAra"
        Me.lblSelectBooksAra.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSelectBooksAra.Size = New System.Drawing.Size(273, 17)
        Me.lblSelectBooksAra.TabIndex = 13
        Me.lblSelectBooksAra.Text = "اختر اللغة لكل من الكتب الالكترونية التالية"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(151, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Standard Books in English"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(564, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(155, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "الكتب المعيارية باللغة العربية"
        '
        'lblOptionalBooksEng
        '
        Me.lblOptionalBooksEng.AutoSize = True
        Me.lblOptionalBooksEng.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblOptionalBooksEng.Location = New System.Drawing.Point(12, 346)
        Me.lblOptionalBooksEng.Name = "lblOptionalBooksEng"
        Me.lblOptionalBooksEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOptionalBooksEng.Size = New System.Drawing.Size(204, 13)
        Me.lblOptionalBooksEng.TabIndex = 23
        Me.lblOptionalBooksEng.Text = "Optional Books in English (Select 1)"
        '
        'lblOptionalBooksAra
        '
        Me.lblOptionalBooksAra.AutoSize = True
        Me.lblOptionalBooksAra.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblOptionalBooksAra.Location = New System.Drawing.Point(516, 346)
        Me.lblOptionalBooksAra.Name = "lblOptionalBooksAra"
        Me.lblOptionalBooksAra.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOptionalBooksAra.Size = New System.Drawing.Size(203, 13)
        Me.lblOptionalBooksAra.TabIndex = 24
        Me.lblOptionalBooksAra.Text = "الكتب الاختيارية باللغة العربية (اختر 1)"
        '
        'myStandardTagsAra
        '
        Me.myStandardTagsAra.BackColor = System.Drawing.SystemColors.Control
        Me.myStandardTagsAra.CheckOnClick = True
        Me.myStandardTagsAra.FormattingEnabled = True
        Me.myStandardTagsAra.Location = New System.Drawing.Point(540, 47)
        Me.myStandardTagsAra.Name = "myStandardTagsAra"
        Me.myStandardTagsAra.Size = New System.Drawing.Size(133, 19)
        Me.myStandardTagsAra.TabIndex = 27
        Me.myStandardTagsAra.Visible = False
        '
        'myStandardTagsEng
        '
        Me.myStandardTagsEng.BackColor = System.Drawing.SystemColors.Control
        Me.myStandardTagsEng.CheckOnClick = True
        Me.myStandardTagsEng.FormattingEnabled = True
        Me.myStandardTagsEng.Location = New System.Drawing.Point(45, 47)
        Me.myStandardTagsEng.Name = "myStandardTagsEng"
        Me.myStandardTagsEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myStandardTagsEng.Size = New System.Drawing.Size(133, 19)
        Me.myStandardTagsEng.TabIndex = 28
        Me.myStandardTagsEng.Visible = False
        '
        'myOptionalTagsAra
        '
        Me.myOptionalTagsAra.BackColor = System.Drawing.SystemColors.Control
        Me.myOptionalTagsAra.CheckOnClick = True
        Me.myOptionalTagsAra.FormattingEnabled = True
        Me.myOptionalTagsAra.Location = New System.Drawing.Point(538, 461)
        Me.myOptionalTagsAra.Name = "myOptionalTagsAra"
        Me.myOptionalTagsAra.Size = New System.Drawing.Size(133, 19)
        Me.myOptionalTagsAra.TabIndex = 29
        Me.myOptionalTagsAra.Visible = False
        '
        'myOptionalTagsEng
        '
        Me.myOptionalTagsEng.BackColor = System.Drawing.SystemColors.Control
        Me.myOptionalTagsEng.CheckOnClick = True
        Me.myOptionalTagsEng.FormattingEnabled = True
        Me.myOptionalTagsEng.Location = New System.Drawing.Point(41, 461)
        Me.myOptionalTagsEng.Name = "myOptionalTagsEng"
        Me.myOptionalTagsEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myOptionalTagsEng.Size = New System.Drawing.Size(133, 19)
        Me.myOptionalTagsEng.TabIndex = 30
        Me.myOptionalTagsEng.Visible = False
        '
        'myStandardFlagAra
        '
        Me.myStandardFlagAra.BackColor = System.Drawing.SystemColors.Control
        Me.myStandardFlagAra.CheckOnClick = True
        Me.myStandardFlagAra.FormattingEnabled = True
        Me.myStandardFlagAra.Location = New System.Drawing.Point(401, 47)
        Me.myStandardFlagAra.Name = "myStandardFlagAra"
        Me.myStandardFlagAra.Size = New System.Drawing.Size(133, 19)
        Me.myStandardFlagAra.TabIndex = 31
        Me.myStandardFlagAra.Visible = False
        '
        'myStandardFlagEng
        '
        Me.myStandardFlagEng.BackColor = System.Drawing.SystemColors.Control
        Me.myStandardFlagEng.CheckOnClick = True
        Me.myStandardFlagEng.FormattingEnabled = True
        Me.myStandardFlagEng.Location = New System.Drawing.Point(182, 47)
        Me.myStandardFlagEng.Name = "myStandardFlagEng"
        Me.myStandardFlagEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myStandardFlagEng.Size = New System.Drawing.Size(133, 19)
        Me.myStandardFlagEng.TabIndex = 32
        Me.myStandardFlagEng.Visible = False
        '
        'myOptionalFlagAra
        '
        Me.myOptionalFlagAra.BackColor = System.Drawing.SystemColors.Control
        Me.myOptionalFlagAra.CheckOnClick = True
        Me.myOptionalFlagAra.FormattingEnabled = True
        Me.myOptionalFlagAra.Location = New System.Drawing.Point(399, 461)
        Me.myOptionalFlagAra.Name = "myOptionalFlagAra"
        Me.myOptionalFlagAra.Size = New System.Drawing.Size(133, 19)
        Me.myOptionalFlagAra.TabIndex = 33
        Me.myOptionalFlagAra.Visible = False
        '
        'myOptionalFlagEng
        '
        Me.myOptionalFlagEng.BackColor = System.Drawing.SystemColors.Control
        Me.myOptionalFlagEng.CheckOnClick = True
        Me.myOptionalFlagEng.FormattingEnabled = True
        Me.myOptionalFlagEng.Location = New System.Drawing.Point(180, 461)
        Me.myOptionalFlagEng.Name = "myOptionalFlagEng"
        Me.myOptionalFlagEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myOptionalFlagEng.Size = New System.Drawing.Size(133, 19)
        Me.myOptionalFlagEng.TabIndex = 34
        Me.myOptionalFlagEng.Visible = False
        '
        'myStandardEng
        '
        Me.myStandardEng.BackColor = System.Drawing.SystemColors.Control
        Me.myStandardEng.CheckBoxes = True
        Me.myStandardEng.Location = New System.Drawing.Point(12, 88)
        Me.myStandardEng.Name = "myStandardEng"
        Me.myStandardEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myStandardEng.Size = New System.Drawing.Size(350, 244)
        Me.myStandardEng.TabIndex = 36
        Me.myStandardEng.UseCompatibleStateImageBehavior = False
        Me.myStandardEng.View = System.Windows.Forms.View.List
        '
        'myStandardAra
        '
        Me.myStandardAra.BackColor = System.Drawing.SystemColors.Control
        Me.myStandardAra.CheckBoxes = True
        Me.myStandardAra.Location = New System.Drawing.Point(368, 88)
        Me.myStandardAra.Name = "myStandardAra"
        Me.myStandardAra.RightToLeftLayout = True
        Me.myStandardAra.Size = New System.Drawing.Size(350, 244)
        Me.myStandardAra.TabIndex = 35
        Me.myStandardAra.UseCompatibleStateImageBehavior = False
        Me.myStandardAra.View = System.Windows.Forms.View.List
        '
        'myOptionalAra
        '
        Me.myOptionalAra.BackColor = System.Drawing.SystemColors.Control
        Me.myOptionalAra.CheckBoxes = True
        Me.myOptionalAra.Location = New System.Drawing.Point(366, 366)
        Me.myOptionalAra.Name = "myOptionalAra"
        Me.myOptionalAra.RightToLeftLayout = True
        Me.myOptionalAra.Size = New System.Drawing.Size(350, 89)
        Me.myOptionalAra.TabIndex = 37
        Me.myOptionalAra.UseCompatibleStateImageBehavior = False
        Me.myOptionalAra.View = System.Windows.Forms.View.List
        '
        'myOptionalEng
        '
        Me.myOptionalEng.BackColor = System.Drawing.SystemColors.Control
        Me.myOptionalEng.CheckBoxes = True
        Me.myOptionalEng.Location = New System.Drawing.Point(10, 366)
        Me.myOptionalEng.Name = "myOptionalEng"
        Me.myOptionalEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.myOptionalEng.Size = New System.Drawing.Size(350, 89)
        Me.myOptionalEng.TabIndex = 38
        Me.myOptionalEng.UseCompatibleStateImageBehavior = False
        Me.myOptionalEng.View = System.Windows.Forms.View.List
        '
        'frmLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 547)
        Me.Controls.Add(Me.myOptionalEng)
        Me.Controls.Add(Me.myOptionalAra)
        Me.Controls.Add(Me.myStandardEng)
        Me.Controls.Add(Me.myStandardAra)
        Me.Controls.Add(Me.myOptionalFlagEng)
        Me.Controls.Add(Me.myOptionalFlagAra)
        Me.Controls.Add(Me.myStandardFlagEng)
        Me.Controls.Add(Me.myStandardFlagAra)
        Me.Controls.Add(Me.myOptionalTagsEng)
        Me.Controls.Add(Me.myOptionalTagsAra)
        Me.Controls.Add(Me.myStandardTagsEng)
        Me.Controls.Add(Me.myStandardTagsAra)
        Me.Controls.Add(Me.lblOptionalBooksAra)
        Me.Controls.Add(Me.lblOptionalBooksEng)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblOneTimeAra)
        Me.Controls.Add(Me.lblOneTimeEng)
        Me.Controls.Add(Me.lblSelectBooksEng)
        Me.Controls.Add(Me.lblSelectBooksAra)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanguage"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " اختيار الكتب الالكترونية / eBooks Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblOneTimeAra As System.Windows.Forms.Label
    Friend WithEvents lblOneTimeEng As System.Windows.Forms.Label
    Friend WithEvents lblSelectBooksEng As System.Windows.Forms.Label
    Friend WithEvents lblSelectBooksAra As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblOptionalBooksEng As System.Windows.Forms.Label
    Friend WithEvents lblOptionalBooksAra As System.Windows.Forms.Label
    Friend WithEvents myStandardTagsAra As System.Windows.Forms.CheckedListBox
    Friend WithEvents myStandardTagsEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents myOptionalTagsAra As System.Windows.Forms.CheckedListBox
    Friend WithEvents myOptionalTagsEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents myStandardFlagAra As System.Windows.Forms.CheckedListBox
    Friend WithEvents myStandardFlagEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents myOptionalFlagAra As System.Windows.Forms.CheckedListBox
    Friend WithEvents myOptionalFlagEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents myStandardEng As System.Windows.Forms.ListView
    Friend WithEvents myStandardAra As System.Windows.Forms.ListView
    Friend WithEvents myOptionalAra As System.Windows.Forms.ListView
    Friend WithEvents myOptionalEng As System.Windows.Forms.ListView
End Class
