Partial Class SignUp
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_company As System.Windows.Forms.TextBox
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents txt_address As System.Windows.Forms.TextBox
    Friend WithEvents txt_city As System.Windows.Forms.TextBox
    Friend WithEvents txt_state As System.Windows.Forms.ComboBox
    Friend WithEvents txt_zip As System.Windows.Forms.TextBox
    Friend WithEvents txt_phone As System.Windows.Forms.TextBox
    Friend WithEvents txt_email As System.Windows.Forms.TextBox
    Friend WithEvents txt_website As System.Windows.Forms.TextBox
    Friend WithEvents txt_fax As System.Windows.Forms.TextBox
    Friend WithEvents txt_how1 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_how2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_memo As System.Windows.Forms.TextBox
    Friend WithEvents btn_signup As System.Windows.Forms.Button
    Friend WithEvents lbl_howmany As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SignUp))
        Me.txt_company = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_name = New System.Windows.Forms.TextBox
        Me.txt_address = New System.Windows.Forms.TextBox
        Me.txt_city = New System.Windows.Forms.TextBox
        Me.txt_state = New System.Windows.Forms.ComboBox
        Me.txt_zip = New System.Windows.Forms.TextBox
        Me.txt_phone = New System.Windows.Forms.TextBox
        Me.txt_email = New System.Windows.Forms.TextBox
        Me.txt_website = New System.Windows.Forms.TextBox
        Me.txt_fax = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.txt_how1 = New System.Windows.Forms.ComboBox
        Me.txt_how2 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_memo = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btn_signup = New System.Windows.Forms.Button
        Me.lbl_howmany = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txt_company
        '
        Me.txt_company.Location = New System.Drawing.Point(104, 64)
        Me.txt_company.Name = "txt_company"
        Me.txt_company.Size = New System.Drawing.Size(248, 20)
        Me.txt_company.TabIndex = 0
        Me.txt_company.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Company:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Address:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(48, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "City:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(184, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "State:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(264, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Zip:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Phone:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(40, 280)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Website:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(40, 400)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(210, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "How often will you need this information?"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(40, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "E-mail:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 304)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Please Select up to 5 Indexes to demo:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(40, 464)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(211, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Anything else you'd like to ask / mention?"
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(104, 88)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(248, 20)
        Me.txt_name.TabIndex = 5
        Me.txt_name.Text = ""
        '
        'txt_address
        '
        Me.txt_address.Location = New System.Drawing.Point(96, 128)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(256, 56)
        Me.txt_address.TabIndex = 10
        Me.txt_address.Text = ""
        '
        'txt_city
        '
        Me.txt_city.Location = New System.Drawing.Point(80, 192)
        Me.txt_city.Name = "txt_city"
        Me.txt_city.Size = New System.Drawing.Size(96, 20)
        Me.txt_city.TabIndex = 15
        Me.txt_city.Text = ""
        '
        'txt_state
        '
        Me.txt_state.Location = New System.Drawing.Point(216, 192)
        Me.txt_state.Name = "txt_state"
        Me.txt_state.Size = New System.Drawing.Size(40, 21)
        Me.txt_state.TabIndex = 20
        Me.txt_state.Text = "ComboBox1"
        '
        'txt_zip
        '
        Me.txt_zip.Location = New System.Drawing.Point(288, 192)
        Me.txt_zip.Name = "txt_zip"
        Me.txt_zip.Size = New System.Drawing.Size(64, 20)
        Me.txt_zip.TabIndex = 25
        Me.txt_zip.Text = ""
        '
        'txt_phone
        '
        Me.txt_phone.Location = New System.Drawing.Point(80, 232)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(72, 20)
        Me.txt_phone.TabIndex = 30
        Me.txt_phone.Text = ""
        '
        'txt_email
        '
        Me.txt_email.Location = New System.Drawing.Point(80, 256)
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(272, 20)
        Me.txt_email.TabIndex = 40
        Me.txt_email.Text = ""
        '
        'txt_website
        '
        Me.txt_website.Location = New System.Drawing.Point(88, 280)
        Me.txt_website.Name = "txt_website"
        Me.txt_website.Size = New System.Drawing.Size(264, 20)
        Me.txt_website.TabIndex = 45
        Me.txt_website.Text = "http://"
        '
        'txt_fax
        '
        Me.txt_fax.Location = New System.Drawing.Point(256, 232)
        Me.txt_fax.Name = "txt_fax"
        Me.txt_fax.Size = New System.Drawing.Size(72, 20)
        Me.txt_fax.TabIndex = 35
        Me.txt_fax.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(224, 232)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 16)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Fax:"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(40, 320)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(312, 64)
        Me.CheckedListBox1.TabIndex = 50
        '
        'txt_how1
        '
        Me.txt_how1.Items.AddRange(New Object() {"1 Time", "2 Times", "3 Times", "4 Times", "5 Times", "MORE..."})
        Me.txt_how1.Location = New System.Drawing.Point(40, 424)
        Me.txt_how1.Name = "txt_how1"
        Me.txt_how1.Size = New System.Drawing.Size(120, 21)
        Me.txt_how1.TabIndex = 55
        Me.txt_how1.Text = "Select One"
        '
        'txt_how2
        '
        Me.txt_how2.Items.AddRange(New Object() {"Day", "Week", "Month"})
        Me.txt_how2.Location = New System.Drawing.Point(224, 424)
        Me.txt_how2.Name = "txt_how2"
        Me.txt_how2.Size = New System.Drawing.Size(120, 21)
        Me.txt_how2.TabIndex = 60
        Me.txt_how2.Text = "Select One"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(173, 424)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 16)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "every"
        '
        'txt_memo
        '
        Me.txt_memo.Location = New System.Drawing.Point(40, 488)
        Me.txt_memo.Multiline = True
        Me.txt_memo.Name = "txt_memo"
        Me.txt_memo.Size = New System.Drawing.Size(312, 40)
        Me.txt_memo.TabIndex = 65
        Me.txt_memo.Text = ""
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(71, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(260, 53)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 29
        Me.PictureBox2.TabStop = False
        '
        'btn_signup
        '
        Me.btn_signup.Location = New System.Drawing.Point(88, 544)
        Me.btn_signup.Name = "btn_signup"
        Me.btn_signup.Size = New System.Drawing.Size(216, 24)
        Me.btn_signup.TabIndex = 70
        Me.btn_signup.Text = "Retrieve Temorary Account Information"
        '
        'lbl_howmany
        '
        Me.lbl_howmany.AutoSize = True
        Me.lbl_howmany.Location = New System.Drawing.Point(280, 304)
        Me.lbl_howmany.Name = "lbl_howmany"
        Me.lbl_howmany.Size = New System.Drawing.Size(10, 16)
        Me.lbl_howmany.TabIndex = 71
        Me.lbl_howmany.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(304, 304)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 16)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Selected"
        '
        'SignUp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(391, 397)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lbl_howmany)
        Me.Controls.Add(Me.btn_signup)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.txt_memo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txt_how2)
        Me.Controls.Add(Me.txt_how1)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.txt_fax)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txt_website)
        Me.Controls.Add(Me.txt_email)
        Me.Controls.Add(Me.txt_phone)
        Me.Controls.Add(Me.txt_zip)
        Me.Controls.Add(Me.txt_state)
        Me.Controls.Add(Me.txt_city)
        Me.Controls.Add(Me.txt_address)
        Me.Controls.Add(Me.txt_name)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_company)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(416, 600)
        Me.MinimumSize = New System.Drawing.Size(416, 424)
        Me.Name = "SignUp"
        Me.Text = "SignUp"
        Me.ResumeLayout(False)

    End Sub

End Class
