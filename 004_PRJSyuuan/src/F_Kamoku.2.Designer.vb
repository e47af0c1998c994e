Partial Class F_Kamoku
    Inherits ComControl.ComHimaSubForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'pnlKamokuS5
        '
        Me.pnlKamokuS5.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS5.Controls.Add(Me.chkKamoku5)
        Me.pnlKamokuS5.Location = New System.Drawing.Point(2, 113)
        Me.pnlKamokuS5.Name = "pnlKamokuS5"
        Me.pnlKamokuS5.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS5.TabIndex = 4
        '
        'chkKamoku5
        '
        Me.chkKamoku5.AutoSize = True
        Me.chkKamoku5.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku5.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku5.Name = "chkKamoku5"
        Me.chkKamoku5.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku5.TabIndex = 48
        Me.chkKamoku5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku5.UseVisualStyleBackColor = False
        '
        'pnlKamokuS6
        '
        Me.pnlKamokuS6.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS6.Controls.Add(Me.chkKamoku6)
        Me.pnlKamokuS6.Location = New System.Drawing.Point(2, 135)
        Me.pnlKamokuS6.Name = "pnlKamokuS6"
        Me.pnlKamokuS6.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS6.TabIndex = 5
        '
        'chkKamoku6
        '
        Me.chkKamoku6.AutoSize = True
        Me.chkKamoku6.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku6.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku6.Name = "chkKamoku6"
        Me.chkKamoku6.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku6.TabIndex = 48
        Me.chkKamoku6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku6.UseVisualStyleBackColor = False
        '
        'pnlKamokuS7
        '
        Me.pnlKamokuS7.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS7.Controls.Add(Me.chkKamoku7)
        Me.pnlKamokuS7.Location = New System.Drawing.Point(2, 157)
        Me.pnlKamokuS7.Name = "pnlKamokuS7"
        Me.pnlKamokuS7.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS7.TabIndex = 6
        '
        'chkKamoku7
        '
        Me.chkKamoku7.AutoSize = True
        Me.chkKamoku7.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku7.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku7.Name = "chkKamoku7"
        Me.chkKamoku7.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku7.TabIndex = 0
        Me.chkKamoku7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku7.UseVisualStyleBackColor = False
        '
        'pnlKamokuS8
        '
        Me.pnlKamokuS8.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS8.Controls.Add(Me.chkKamoku8)
        Me.pnlKamokuS8.Location = New System.Drawing.Point(2, 179)
        Me.pnlKamokuS8.Name = "pnlKamokuS8"
        Me.pnlKamokuS8.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS8.TabIndex = 7
        '
        'chkKamoku8
        '
        Me.chkKamoku8.AutoSize = True
        Me.chkKamoku8.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku8.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku8.Name = "chkKamoku8"
        Me.chkKamoku8.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku8.TabIndex = 48
        Me.chkKamoku8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku8.UseVisualStyleBackColor = False
        '
        'pnlKamokuS9
        '
        Me.pnlKamokuS9.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS9.Controls.Add(Me.chkKamoku9)
        Me.pnlKamokuS9.Location = New System.Drawing.Point(2, 201)
        Me.pnlKamokuS9.Name = "pnlKamokuS9"
        Me.pnlKamokuS9.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS9.TabIndex = 8
        '
        'chkKamoku9
        '
        Me.chkKamoku9.AutoSize = True
        Me.chkKamoku9.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku9.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku9.Name = "chkKamoku9"
        Me.chkKamoku9.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku9.TabIndex = 48
        Me.chkKamoku9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku9.UseVisualStyleBackColor = False
        '
        'pnlKamokuS10
        '
        Me.pnlKamokuS10.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS10.Controls.Add(Me.chkKamoku10)
        Me.pnlKamokuS10.Location = New System.Drawing.Point(2, 223)
        Me.pnlKamokuS10.Name = "pnlKamokuS10"
        Me.pnlKamokuS10.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS10.TabIndex = 9
        '
        'chkKamoku10
        '
        Me.chkKamoku10.AutoSize = True
        Me.chkKamoku10.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku10.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku10.Name = "chkKamoku10"
        Me.chkKamoku10.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku10.TabIndex = 48
        Me.chkKamoku10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku10.UseVisualStyleBackColor = False
        '
        'pnlKamokuS11
        '
        Me.pnlKamokuS11.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS11.Controls.Add(Me.chkKamoku11)
        Me.pnlKamokuS11.Location = New System.Drawing.Point(2, 245)
        Me.pnlKamokuS11.Name = "pnlKamokuS11"
        Me.pnlKamokuS11.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS11.TabIndex = 10
        '
        'chkKamoku11
        '
        Me.chkKamoku11.AutoSize = True
        Me.chkKamoku11.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku11.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku11.Name = "chkKamoku11"
        Me.chkKamoku11.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku11.TabIndex = 48
        Me.chkKamoku11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku11.UseVisualStyleBackColor = False
        '
        'pnlKamokuS12
        '
        Me.pnlKamokuS12.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS12.Controls.Add(Me.chkKamoku12)
        Me.pnlKamokuS12.Location = New System.Drawing.Point(2, 267)
        Me.pnlKamokuS12.Name = "pnlKamokuS12"
        Me.pnlKamokuS12.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS12.TabIndex = 11
        '
        'chkKamoku12
        '
        Me.chkKamoku12.AutoSize = True
        Me.chkKamoku12.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku12.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku12.Name = "chkKamoku12"
        Me.chkKamoku12.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku12.TabIndex = 48
        Me.chkKamoku12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku12.UseVisualStyleBackColor = False
        '
        'pnlKamokuS13
        '
        Me.pnlKamokuS13.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS13.Controls.Add(Me.chkKamoku13)
        Me.pnlKamokuS13.Location = New System.Drawing.Point(2, 289)
        Me.pnlKamokuS13.Name = "pnlKamokuS13"
        Me.pnlKamokuS13.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS13.TabIndex = 12
        '
        'chkKamoku13
        '
        Me.chkKamoku13.AutoSize = True
        Me.chkKamoku13.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku13.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku13.Name = "chkKamoku13"
        Me.chkKamoku13.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku13.TabIndex = 48
        Me.chkKamoku13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku13.UseVisualStyleBackColor = False
        '
        'pnlKamokuS14
        '
        Me.pnlKamokuS14.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS14.Controls.Add(Me.chkKamoku14)
        Me.pnlKamokuS14.Location = New System.Drawing.Point(2, 311)
        Me.pnlKamokuS14.Name = "pnlKamokuS14"
        Me.pnlKamokuS14.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS14.TabIndex = 13
        '
        'chkKamoku14
        '
        Me.chkKamoku14.AutoSize = True
        Me.chkKamoku14.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku14.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku14.Name = "chkKamoku14"
        Me.chkKamoku14.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku14.TabIndex = 48
        Me.chkKamoku14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku14.UseVisualStyleBackColor = False
        '
        'pnlKamokuS15
        '
        Me.pnlKamokuS15.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS15.Controls.Add(Me.chkKamoku15)
        Me.pnlKamokuS15.Location = New System.Drawing.Point(2, 333)
        Me.pnlKamokuS15.Name = "pnlKamokuS15"
        Me.pnlKamokuS15.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS15.TabIndex = 14
        '
        'chkKamoku15
        '
        Me.chkKamoku15.AutoSize = True
        Me.chkKamoku15.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku15.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku15.Name = "chkKamoku15"
        Me.chkKamoku15.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku15.TabIndex = 48
        Me.chkKamoku15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku15.UseVisualStyleBackColor = False
        '
        'pnlKamokuS16
        '
        Me.pnlKamokuS16.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS16.Controls.Add(Me.chkKamoku16)
        Me.pnlKamokuS16.Location = New System.Drawing.Point(2, 355)
        Me.pnlKamokuS16.Name = "pnlKamokuS16"
        Me.pnlKamokuS16.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS16.TabIndex = 15
        '
        'chkKamoku16
        '
        Me.chkKamoku16.AutoSize = True
        Me.chkKamoku16.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku16.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku16.Name = "chkKamoku16"
        Me.chkKamoku16.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku16.TabIndex = 48
        Me.chkKamoku16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku16.UseVisualStyleBackColor = False
        '
        'pnlKamokuS17
        '
        Me.pnlKamokuS17.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS17.Controls.Add(Me.chkKamoku17)
        Me.pnlKamokuS17.Location = New System.Drawing.Point(2, 377)
        Me.pnlKamokuS17.Name = "pnlKamokuS17"
        Me.pnlKamokuS17.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS17.TabIndex = 16
        '
        'chkKamoku17
        '
        Me.chkKamoku17.AutoSize = True
        Me.chkKamoku17.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku17.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku17.Name = "chkKamoku17"
        Me.chkKamoku17.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku17.TabIndex = 48
        Me.chkKamoku17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku17.UseVisualStyleBackColor = False
        '
        'pnlKamokuS18
        '
        Me.pnlKamokuS18.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS18.Controls.Add(Me.chkKamoku18)
        Me.pnlKamokuS18.Location = New System.Drawing.Point(2, 399)
        Me.pnlKamokuS18.Name = "pnlKamokuS18"
        Me.pnlKamokuS18.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS18.TabIndex = 17
        '
        'chkKamoku18
        '
        Me.chkKamoku18.AutoSize = True
        Me.chkKamoku18.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku18.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku18.Name = "chkKamoku18"
        Me.chkKamoku18.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku18.TabIndex = 48
        Me.chkKamoku18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku18.UseVisualStyleBackColor = False
        '
        'pnlKamokuS19
        '
        Me.pnlKamokuS19.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS19.Controls.Add(Me.chkKamoku19)
        Me.pnlKamokuS19.Location = New System.Drawing.Point(2, 421)
        Me.pnlKamokuS19.Name = "pnlKamokuS19"
        Me.pnlKamokuS19.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS19.TabIndex = 18
        '
        'chkKamoku19
        '
        Me.chkKamoku19.AutoSize = True
        Me.chkKamoku19.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku19.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku19.Name = "chkKamoku19"
        Me.chkKamoku19.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku19.TabIndex = 48
        Me.chkKamoku19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku19.UseVisualStyleBackColor = False
        '
        'pnlKamokuS20
        '
        Me.pnlKamokuS20.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS20.Controls.Add(Me.chkKamoku20)
        Me.pnlKamokuS20.Location = New System.Drawing.Point(2, 443)
        Me.pnlKamokuS20.Name = "pnlKamokuS20"
        Me.pnlKamokuS20.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS20.TabIndex = 19
        '
        'chkKamoku20
        '
        Me.chkKamoku20.AutoSize = True
        Me.chkKamoku20.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku20.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku20.Name = "chkKamoku20"
        Me.chkKamoku20.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku20.TabIndex = 48
        Me.chkKamoku20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku20.UseVisualStyleBackColor = False
        '
        'pnlKamokuS21
        '
        Me.pnlKamokuS21.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS21.Controls.Add(Me.chkKamoku21)
        Me.pnlKamokuS21.Location = New System.Drawing.Point(2, 465)
        Me.pnlKamokuS21.Name = "pnlKamokuS21"
        Me.pnlKamokuS21.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS21.TabIndex = 20
        '
        'chkKamoku21
        '
        Me.chkKamoku21.AutoSize = True
        Me.chkKamoku21.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku21.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku21.Name = "chkKamoku21"
        Me.chkKamoku21.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku21.TabIndex = 48
        Me.chkKamoku21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku21.UseVisualStyleBackColor = False
        '
        'pnlKamokuS22
        '
        Me.pnlKamokuS22.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS22.Controls.Add(Me.chkKamoku22)
        Me.pnlKamokuS22.Location = New System.Drawing.Point(2, 487)
        Me.pnlKamokuS22.Name = "pnlKamokuS22"
        Me.pnlKamokuS22.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS22.TabIndex = 21
        '
        'chkKamoku22
        '
        Me.chkKamoku22.AutoSize = True
        Me.chkKamoku22.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku22.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku22.Name = "chkKamoku22"
        Me.chkKamoku22.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku22.TabIndex = 48
        Me.chkKamoku22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku22.UseVisualStyleBackColor = False
        '
        'pnlKamokuS23
        '
        Me.pnlKamokuS23.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS23.Controls.Add(Me.chkKamoku23)
        Me.pnlKamokuS23.Location = New System.Drawing.Point(2, 509)
        Me.pnlKamokuS23.Name = "pnlKamokuS23"
        Me.pnlKamokuS23.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS23.TabIndex = 22
        '
        'chkKamoku23
        '
        Me.chkKamoku23.AutoSize = True
        Me.chkKamoku23.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku23.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku23.Name = "chkKamoku23"
        Me.chkKamoku23.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku23.TabIndex = 48
        Me.chkKamoku23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku23.UseVisualStyleBackColor = False
        '
        'pnlKamokuS24
        '
        Me.pnlKamokuS24.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS24.Controls.Add(Me.chkKamoku24)
        Me.pnlKamokuS24.Location = New System.Drawing.Point(2, 531)
        Me.pnlKamokuS24.Name = "pnlKamokuS24"
        Me.pnlKamokuS24.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS24.TabIndex = 23
        '
        'chkKamoku24
        '
        Me.chkKamoku24.AutoSize = True
        Me.chkKamoku24.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku24.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku24.Name = "chkKamoku24"
        Me.chkKamoku24.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku24.TabIndex = 48
        Me.chkKamoku24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku24.UseVisualStyleBackColor = False
        '
        'pnlKamokuS25
        '
        Me.pnlKamokuS25.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS25.Controls.Add(Me.chkKamoku25)
        Me.pnlKamokuS25.Location = New System.Drawing.Point(2, 553)
        Me.pnlKamokuS25.Name = "pnlKamokuS25"
        Me.pnlKamokuS25.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS25.TabIndex = 24
        '
        'chkKamoku25
        '
        Me.chkKamoku25.AutoSize = True
        Me.chkKamoku25.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku25.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku25.Name = "chkKamoku25"
        Me.chkKamoku25.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku25.TabIndex = 48
        Me.chkKamoku25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku25.UseVisualStyleBackColor = False
        '
        'pnlKamokuS26
        '
        Me.pnlKamokuS26.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS26.Controls.Add(Me.chkKamoku26)
        Me.pnlKamokuS26.Location = New System.Drawing.Point(2, 575)
        Me.pnlKamokuS26.Name = "pnlKamokuS26"
        Me.pnlKamokuS26.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS26.TabIndex = 25
        '
        'chkKamoku26
        '
        Me.chkKamoku26.AutoSize = True
        Me.chkKamoku26.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku26.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku26.Name = "chkKamoku26"
        Me.chkKamoku26.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku26.TabIndex = 48
        Me.chkKamoku26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku26.UseVisualStyleBackColor = False
        '
        'pnlKamokuS27
        '
        Me.pnlKamokuS27.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS27.Controls.Add(Me.chkKamoku27)
        Me.pnlKamokuS27.Location = New System.Drawing.Point(2, 597)
        Me.pnlKamokuS27.Name = "pnlKamokuS27"
        Me.pnlKamokuS27.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS27.TabIndex = 26
        '
        'chkKamoku27
        '
        Me.chkKamoku27.AutoSize = True
        Me.chkKamoku27.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku27.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku27.Name = "chkKamoku27"
        Me.chkKamoku27.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku27.TabIndex = 48
        Me.chkKamoku27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku27.UseVisualStyleBackColor = False
        '
        'pnlKamokuS28
        '
        Me.pnlKamokuS28.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS28.Controls.Add(Me.chkKamoku28)
        Me.pnlKamokuS28.Location = New System.Drawing.Point(2, 619)
        Me.pnlKamokuS28.Name = "pnlKamokuS28"
        Me.pnlKamokuS28.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS28.TabIndex = 27
        '
        'chkKamoku28
        '
        Me.chkKamoku28.AutoSize = True
        Me.chkKamoku28.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku28.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku28.Name = "chkKamoku28"
        Me.chkKamoku28.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku28.TabIndex = 48
        Me.chkKamoku28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku28.UseVisualStyleBackColor = False
        '
        'pnlKamokuS29
        '
        Me.pnlKamokuS29.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS29.Controls.Add(Me.chkKamoku29)
        Me.pnlKamokuS29.Location = New System.Drawing.Point(2, 641)
        Me.pnlKamokuS29.Name = "pnlKamokuS29"
        Me.pnlKamokuS29.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS29.TabIndex = 28
        '
        'chkKamoku29
        '
        Me.chkKamoku29.AutoSize = True
        Me.chkKamoku29.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku29.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku29.Name = "chkKamoku29"
        Me.chkKamoku29.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku29.TabIndex = 48
        Me.chkKamoku29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku29.UseVisualStyleBackColor = False
        '
        'pnlKamokuS30
        '
        Me.pnlKamokuS30.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS30.Controls.Add(Me.chkKamoku30)
        Me.pnlKamokuS30.Location = New System.Drawing.Point(2, 663)
        Me.pnlKamokuS30.Name = "pnlKamokuS30"
        Me.pnlKamokuS30.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS30.TabIndex = 29
        '
        'chkKamoku30
        '
        Me.chkKamoku30.AutoSize = True
        Me.chkKamoku30.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku30.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku30.Name = "chkKamoku30"
        Me.chkKamoku30.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku30.TabIndex = 48
        Me.chkKamoku30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku30.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(784, 276)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(47, 43)
        Me.btnUp.TabIndex = 107
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(784, 364)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(47, 43)
        Me.btnDown.TabIndex = 108
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'lblNen
        '
        Me.lblNen.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblNen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblNen.Location = New System.Drawing.Point(454, 1)
        Me.lblNen.Name = "lblNen"
        Me.lblNen.Size = New System.Drawing.Size(57, 24)
        Me.lblNen.TabIndex = 123
        Me.lblNen.Text = "学年"
        Me.lblNen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbNen30
        '
        Me.cmbNen30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen30.FirstBrank = False
        Me.cmbNen30.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen30.FormattingEnabled = True
        Me.cmbNen30.IntegralHeight = False
        Me.cmbNen30.Location = New System.Drawing.Point(454, 663)
        Me.cmbNen30.Name = "cmbNen30"
        Me.cmbNen30.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen30.TabIndex = 88
        Me.cmbNen30.Value = ""
        Me.cmbNen30.Visible = False
        '
        'cmbNen29
        '
        Me.cmbNen29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen29.FirstBrank = False
        Me.cmbNen29.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen29.FormattingEnabled = True
        Me.cmbNen29.IntegralHeight = False
        Me.cmbNen29.Location = New System.Drawing.Point(454, 641)
        Me.cmbNen29.Name = "cmbNen29"
        Me.cmbNen29.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen29.TabIndex = 85
        Me.cmbNen29.Value = ""
        Me.cmbNen29.Visible = False
        '
        'cmbNen28
        '
        Me.cmbNen28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen28.FirstBrank = False
        Me.cmbNen28.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen28.FormattingEnabled = True
        Me.cmbNen28.IntegralHeight = False
        Me.cmbNen28.Location = New System.Drawing.Point(454, 619)
        Me.cmbNen28.Name = "cmbNen28"
        Me.cmbNen28.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen28.TabIndex = 82
        Me.cmbNen28.Value = ""
        '
        'cmbNen27
        '
        Me.cmbNen27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen27.FirstBrank = False
        Me.cmbNen27.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen27.FormattingEnabled = True
        Me.cmbNen27.IntegralHeight = False
        Me.cmbNen27.Location = New System.Drawing.Point(454, 597)
        Me.cmbNen27.Name = "cmbNen27"
        Me.cmbNen27.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen27.TabIndex = 79
        Me.cmbNen27.Value = ""
        '
        'cmbNen26
        '
        Me.cmbNen26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen26.FirstBrank = False
        Me.cmbNen26.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen26.FormattingEnabled = True
        Me.cmbNen26.IntegralHeight = False
        Me.cmbNen26.Location = New System.Drawing.Point(454, 575)
        Me.cmbNen26.Name = "cmbNen26"
        Me.cmbNen26.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen26.TabIndex = 76
        Me.cmbNen26.Value = ""
        '
        'cmbNen25
        '
        Me.cmbNen25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen25.FirstBrank = False
        Me.cmbNen25.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen25.FormattingEnabled = True
        Me.cmbNen25.IntegralHeight = False
        Me.cmbNen25.Location = New System.Drawing.Point(454, 553)
        Me.cmbNen25.Name = "cmbNen25"
        Me.cmbNen25.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen25.TabIndex = 73
        Me.cmbNen25.Value = ""
        '
        'cmbNen24
        '
        Me.cmbNen24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen24.FirstBrank = False
        Me.cmbNen24.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen24.FormattingEnabled = True
        Me.cmbNen24.IntegralHeight = False
        Me.cmbNen24.Location = New System.Drawing.Point(454, 531)
        Me.cmbNen24.Name = "cmbNen24"
        Me.cmbNen24.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen24.TabIndex = 70
        Me.cmbNen24.Value = ""
        '
        'cmbNen23
        '
        Me.cmbNen23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen23.FirstBrank = False
        Me.cmbNen23.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen23.FormattingEnabled = True
        Me.cmbNen23.IntegralHeight = False
        Me.cmbNen23.Location = New System.Drawing.Point(454, 509)
        Me.cmbNen23.Name = "cmbNen23"
        Me.cmbNen23.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen23.TabIndex = 67
        Me.cmbNen23.Value = ""
        '
        'cmbNen22
        '
        Me.cmbNen22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen22.FirstBrank = False
        Me.cmbNen22.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen22.FormattingEnabled = True
        Me.cmbNen22.IntegralHeight = False
        Me.cmbNen22.Location = New System.Drawing.Point(454, 487)
        Me.cmbNen22.Name = "cmbNen22"
        Me.cmbNen22.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen22.TabIndex = 64
        Me.cmbNen22.Value = ""
        '
        'cmbNen21
        '
        Me.cmbNen21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen21.FirstBrank = False
        Me.cmbNen21.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen21.FormattingEnabled = True
        Me.cmbNen21.IntegralHeight = False
        Me.cmbNen21.Location = New System.Drawing.Point(454, 465)
        Me.cmbNen21.Name = "cmbNen21"
        Me.cmbNen21.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen21.TabIndex = 61
        Me.cmbNen21.Value = ""
        '
        'cmbNen20
        '
        Me.cmbNen20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen20.FirstBrank = False
        Me.cmbNen20.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen20.FormattingEnabled = True
        Me.cmbNen20.IntegralHeight = False
        Me.cmbNen20.Location = New System.Drawing.Point(454, 443)
        Me.cmbNen20.Name = "cmbNen20"
        Me.cmbNen20.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen20.TabIndex = 58
        Me.cmbNen20.Value = ""
        '
        'cmbNen19
        '
        Me.cmbNen19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen19.FirstBrank = False
        Me.cmbNen19.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen19.FormattingEnabled = True
        Me.cmbNen19.IntegralHeight = False
        Me.cmbNen19.Location = New System.Drawing.Point(454, 421)
        Me.cmbNen19.Name = "cmbNen19"
        Me.cmbNen19.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen19.TabIndex = 55
        Me.cmbNen19.Value = ""
        '
        'cmbNen18
        '
        Me.cmbNen18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen18.FirstBrank = False
        Me.cmbNen18.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen18.FormattingEnabled = True
        Me.cmbNen18.IntegralHeight = False
        Me.cmbNen18.Location = New System.Drawing.Point(454, 399)
        Me.cmbNen18.Name = "cmbNen18"
        Me.cmbNen18.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen18.TabIndex = 52
        Me.cmbNen18.Value = ""
        '
        'cmbNen17
        '
        Me.cmbNen17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen17.FirstBrank = False
        Me.cmbNen17.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen17.FormattingEnabled = True
        Me.cmbNen17.IntegralHeight = False
        Me.cmbNen17.Location = New System.Drawing.Point(454, 377)
        Me.cmbNen17.Name = "cmbNen17"
        Me.cmbNen17.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen17.TabIndex = 49
        Me.cmbNen17.Value = ""
        '
        'cmbNen16
        '
        Me.cmbNen16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen16.FirstBrank = False
        Me.cmbNen16.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen16.FormattingEnabled = True
        Me.cmbNen16.IntegralHeight = False
        Me.cmbNen16.Location = New System.Drawing.Point(454, 355)
        Me.cmbNen16.Name = "cmbNen16"
        Me.cmbNen16.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen16.TabIndex = 46
        Me.cmbNen16.Value = ""
        '
        'cmbNen15
        '
        Me.cmbNen15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen15.FirstBrank = False
        Me.cmbNen15.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen15.FormattingEnabled = True
        Me.cmbNen15.IntegralHeight = False
        Me.cmbNen15.Location = New System.Drawing.Point(454, 333)
        Me.cmbNen15.Name = "cmbNen15"
        Me.cmbNen15.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen15.TabIndex = 43
        Me.cmbNen15.Value = ""
        '
        'cmbNen14
        '
        Me.cmbNen14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen14.FirstBrank = False
        Me.cmbNen14.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen14.FormattingEnabled = True
        Me.cmbNen14.IntegralHeight = False
        Me.cmbNen14.Location = New System.Drawing.Point(454, 311)
        Me.cmbNen14.Name = "cmbNen14"
        Me.cmbNen14.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen14.TabIndex = 40
        Me.cmbNen14.Value = ""
        '
        'cmbNen13
        '
        Me.cmbNen13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen13.FirstBrank = False
        Me.cmbNen13.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))

    End Sub

End Class
