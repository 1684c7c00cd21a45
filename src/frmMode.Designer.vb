<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMode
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
        Me.Label18 = New System.Windows.Forms.Label()
        Me.rdOffline = New System.Windows.Forms.RadioButton()
        Me.rdOnline = New System.Windows.Forms.RadioButton()
        Me.lblSelectBooksEng = New System.Windows.Forms.Label()
        Me.lblSelectBooksAra = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(15, 255)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "موافق / OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(110, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(720, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "هذا الخيار يتطلب الاتصال بالإنترنت لتسجيل الدخول لاستخدام الكتاب الإلكتروني مع ميزة ا" &
    "ستخدام أية ثلاثة أجهزة مختلفة بشكل غير متزامن."
        '
        'rdOffline
        '
        Me.rdOffline.AutoSize = True
        Me.rdOffline.Location = New System.Drawing.Point(694, 169)
        Me.rdOffline.Name = "rdOffline"
        Me.rdOffline.Size = New System.Drawing.Size(154, 17)
        Me.rdOffline.TabIndex = 27
        Me.rdOffline.Text = "غير متصل بالانترنت / Offline"
        Me.rdOffline.UseVisualStyleBackColor = True
        '
        'rdOnline
        '
        Me.rdOnline.AutoSize = True
        Me.rdOnline.Checked = True
        Me.rdOnline.Location = New System.Drawing.Point(715, 79)
        Me.rdOnline.Name = "rdOnline"
        Me.rdOnline.Size = New System.Drawing.Size(133, 17)
        Me.rdOnline.TabIndex = 26
        Me.rdOnline.TabStop = True
        Me.rdOnline.Text = "متصل بالانترنت / Online"
        Me.rdOnline.UseVisualStyleBackColor = True
        '
        'lblSelectBooksEng
        '
        Me.lblSelectBooksEng.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectBooksEng.ForeColor = System.Drawing.Color.Blue
        Me.lblSelectBooksEng.Location = New System.Drawing.Point(25, 42)
        Me.lblSelectBooksEng.Name = "lblSelectBooksEng"
        Me.lblSelectBooksEng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectBooksEng.Size = New System.Drawing.Size(386, 24)
        Me.lblSelectBooksEng.TabIndex = 25
        Me.lblSelectBooksEng.Text = "Select your preferred eBook access - Offline/Online -"
        '
        'lblSelectBooksAra
        '
        Me.lblSelectBooksAra.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectBooksAra.ForeColor = System.Drawing.Color.Blue
        Me.lblSelectBooksAra.Location = New System.Drawing.Point(276, 18)
        Me.lblSelectBooksAra.Name = "lblSelectBooksAra"
        Me.lblSelectBooksAra.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSelectBooksAra.Size = New System.Drawing.Size(606, 25)
        Me.lblSelectBooksAra.TabIndex = 24
        Me.lblSelectBooksAra.Text = "اختر طريقتك المفضلة للوصول إلى كتابك الإلكتروني - غير متصل بالإنترنت / متصل بالإ" &
    "نترنت -"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(15, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(267, 25)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "تحذير: الاختيار غير قابل للتغيير فيما بعد"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(396, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(252, 24)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Warning: Selection is irreversible"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(110, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(683, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "This option requires Internet access to login and use the eBook allowing you to us" &
    "e on up to 3 devices non-concurrently."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(216, 215)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(588, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "This option requires one-time access to the Internet to download and use the eBook" &
    " on a single device."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(219, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(611, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "هذا الخيار يتطلب الاتصال بالإنترنت لمرة واحدة لتحميل كامل محتوى الكتاب الإلكترون" &
    "ي واستخدامه على جهاز واحد فقط."
        '
        'frmMode
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 296)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.rdOffline)
        Me.Controls.Add(Me.rdOnline)
        Me.Controls.Add(Me.lblSelectBooksEng)
        Me.Controls.Add(Me.lblSelectBooksAra)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMode"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "اختر طريقة الوصول إلى الكتاب الإلكتروني / Select eBook Access Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents rdOffline As System.Windows.Forms.RadioButton
    Friend WithEvents rdOnline As System.Windows.Forms.RadioButton
    Friend WithEvents lblSelectBooksEng As System.Windows.Forms.Label
    Friend WithEvents lblSelectBooksAra As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
