<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_Timesets_Edit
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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.monStartHour = New System.Windows.Forms.ComboBox()
        Me.MonStartMin = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MonEndHour = New System.Windows.Forms.ComboBox()
        Me.MonEndMin = New System.Windows.Forms.ComboBox()
        Me.TuesEndMin = New System.Windows.Forms.ComboBox()
        Me.TuesEndHour = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TuesStartMin = New System.Windows.Forms.ComboBox()
        Me.TuesStartHour = New System.Windows.Forms.ComboBox()
        Me.WedEndMin = New System.Windows.Forms.ComboBox()
        Me.WedEndHour = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WedStartMin = New System.Windows.Forms.ComboBox()
        Me.WedStartHour = New System.Windows.Forms.ComboBox()
        Me.ThurEndMin = New System.Windows.Forms.ComboBox()
        Me.ThurEndHour = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ThurStartMin = New System.Windows.Forms.ComboBox()
        Me.ThurStartHour = New System.Windows.Forms.ComboBox()
        Me.FriEndMin = New System.Windows.Forms.ComboBox()
        Me.FriEndHour = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FriStartMin = New System.Windows.Forms.ComboBox()
        Me.FriStartHour = New System.Windows.Forms.ComboBox()
        Me.SatEndMin = New System.Windows.Forms.ComboBox()
        Me.SatEndHour = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SatStartMin = New System.Windows.Forms.ComboBox()
        Me.SatStartHour = New System.Windows.Forms.ComboBox()
        Me.SunEndMin = New System.Windows.Forms.ComboBox()
        Me.SunEndHour = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SunStartMin = New System.Windows.Forms.ComboBox()
        Me.SunStartHour = New System.Windows.Forms.ComboBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkUnMon = New System.Windows.Forms.CheckBox()
        Me.chkUnTues = New System.Windows.Forms.CheckBox()
        Me.chkUnWed = New System.Windows.Forms.CheckBox()
        Me.chkUnThur = New System.Windows.Forms.CheckBox()
        Me.chkUnFri = New System.Windows.Forms.CheckBox()
        Me.chkUnSat = New System.Windows.Forms.CheckBox()
        Me.chkUnSun = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(373, 269)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(277, 22)
        Me.txtName.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(185, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Timeset Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(102, 316)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Monday:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(102, 343)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Tuesday:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(102, 370)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Wednesday:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(102, 397)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(182, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Thursday:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(102, 424)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Friday:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(102, 451)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Saturday:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(102, 478)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(182, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Sunday:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'monStartHour
        '
        Me.monStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.monStartHour.FormattingEnabled = True
        Me.monStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.monStartHour.Location = New System.Drawing.Point(290, 315)
        Me.monStartHour.Name = "monStartHour"
        Me.monStartHour.Size = New System.Drawing.Size(77, 21)
        Me.monStartHour.TabIndex = 12
        '
        'MonStartMin
        '
        Me.MonStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonStartMin.FormattingEnabled = True
        Me.MonStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.MonStartMin.Location = New System.Drawing.Point(373, 315)
        Me.MonStartMin.Name = "MonStartMin"
        Me.MonStartMin.Size = New System.Drawing.Size(77, 21)
        Me.MonStartMin.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(457, 316)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "until"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MonEndHour
        '
        Me.MonEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonEndHour.FormattingEnabled = True
        Me.MonEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.MonEndHour.Location = New System.Drawing.Point(499, 315)
        Me.MonEndHour.Name = "MonEndHour"
        Me.MonEndHour.Size = New System.Drawing.Size(77, 21)
        Me.MonEndHour.TabIndex = 17
        '
        'MonEndMin
        '
        Me.MonEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonEndMin.FormattingEnabled = True
        Me.MonEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.MonEndMin.Location = New System.Drawing.Point(582, 315)
        Me.MonEndMin.Name = "MonEndMin"
        Me.MonEndMin.Size = New System.Drawing.Size(77, 21)
        Me.MonEndMin.TabIndex = 18
        '
        'TuesEndMin
        '
        Me.TuesEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TuesEndMin.FormattingEnabled = True
        Me.TuesEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.TuesEndMin.Location = New System.Drawing.Point(582, 342)
        Me.TuesEndMin.Name = "TuesEndMin"
        Me.TuesEndMin.Size = New System.Drawing.Size(77, 21)
        Me.TuesEndMin.TabIndex = 23
        '
        'TuesEndHour
        '
        Me.TuesEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TuesEndHour.FormattingEnabled = True
        Me.TuesEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.TuesEndHour.Location = New System.Drawing.Point(499, 342)
        Me.TuesEndHour.Name = "TuesEndHour"
        Me.TuesEndHour.Size = New System.Drawing.Size(77, 21)
        Me.TuesEndHour.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(457, 343)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "until"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TuesStartMin
        '
        Me.TuesStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TuesStartMin.FormattingEnabled = True
        Me.TuesStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.TuesStartMin.Location = New System.Drawing.Point(373, 342)
        Me.TuesStartMin.Name = "TuesStartMin"
        Me.TuesStartMin.Size = New System.Drawing.Size(77, 21)
        Me.TuesStartMin.TabIndex = 20
        '
        'TuesStartHour
        '
        Me.TuesStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TuesStartHour.FormattingEnabled = True
        Me.TuesStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.TuesStartHour.Location = New System.Drawing.Point(290, 342)
        Me.TuesStartHour.Name = "TuesStartHour"
        Me.TuesStartHour.Size = New System.Drawing.Size(77, 21)
        Me.TuesStartHour.TabIndex = 19
        '
        'WedEndMin
        '
        Me.WedEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WedEndMin.FormattingEnabled = True
        Me.WedEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.WedEndMin.Location = New System.Drawing.Point(582, 369)
        Me.WedEndMin.Name = "WedEndMin"
        Me.WedEndMin.Size = New System.Drawing.Size(77, 21)
        Me.WedEndMin.TabIndex = 28
        '
        'WedEndHour
        '
        Me.WedEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WedEndHour.FormattingEnabled = True
        Me.WedEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.WedEndHour.Location = New System.Drawing.Point(499, 369)
        Me.WedEndHour.Name = "WedEndHour"
        Me.WedEndHour.Size = New System.Drawing.Size(77, 21)
        Me.WedEndHour.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(457, 370)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 16)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "until"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WedStartMin
        '
        Me.WedStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WedStartMin.FormattingEnabled = True
        Me.WedStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.WedStartMin.Location = New System.Drawing.Point(373, 369)
        Me.WedStartMin.Name = "WedStartMin"
        Me.WedStartMin.Size = New System.Drawing.Size(77, 21)
        Me.WedStartMin.TabIndex = 25
        '
        'WedStartHour
        '
        Me.WedStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WedStartHour.FormattingEnabled = True
        Me.WedStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.WedStartHour.Location = New System.Drawing.Point(290, 369)
        Me.WedStartHour.Name = "WedStartHour"
        Me.WedStartHour.Size = New System.Drawing.Size(77, 21)
        Me.WedStartHour.TabIndex = 24
        '
        'ThurEndMin
        '
        Me.ThurEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThurEndMin.FormattingEnabled = True
        Me.ThurEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.ThurEndMin.Location = New System.Drawing.Point(582, 396)
        Me.ThurEndMin.Name = "ThurEndMin"
        Me.ThurEndMin.Size = New System.Drawing.Size(77, 21)
        Me.ThurEndMin.TabIndex = 33
        '
        'ThurEndHour
        '
        Me.ThurEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThurEndHour.FormattingEnabled = True
        Me.ThurEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.ThurEndHour.Location = New System.Drawing.Point(499, 396)
        Me.ThurEndHour.Name = "ThurEndHour"
        Me.ThurEndHour.Size = New System.Drawing.Size(77, 21)
        Me.ThurEndHour.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(457, 397)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 16)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "until"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThurStartMin
        '
        Me.ThurStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThurStartMin.FormattingEnabled = True
        Me.ThurStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.ThurStartMin.Location = New System.Drawing.Point(373, 396)
        Me.ThurStartMin.Name = "ThurStartMin"
        Me.ThurStartMin.Size = New System.Drawing.Size(77, 21)
        Me.ThurStartMin.TabIndex = 30
        '
        'ThurStartHour
        '
        Me.ThurStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThurStartHour.FormattingEnabled = True
        Me.ThurStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.ThurStartHour.Location = New System.Drawing.Point(290, 396)
        Me.ThurStartHour.Name = "ThurStartHour"
        Me.ThurStartHour.Size = New System.Drawing.Size(77, 21)
        Me.ThurStartHour.TabIndex = 29
        '
        'FriEndMin
        '
        Me.FriEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FriEndMin.FormattingEnabled = True
        Me.FriEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.FriEndMin.Location = New System.Drawing.Point(582, 423)
        Me.FriEndMin.Name = "FriEndMin"
        Me.FriEndMin.Size = New System.Drawing.Size(77, 21)
        Me.FriEndMin.TabIndex = 38
        '
        'FriEndHour
        '
        Me.FriEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FriEndHour.FormattingEnabled = True
        Me.FriEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.FriEndHour.Location = New System.Drawing.Point(499, 423)
        Me.FriEndHour.Name = "FriEndHour"
        Me.FriEndHour.Size = New System.Drawing.Size(77, 21)
        Me.FriEndHour.TabIndex = 37
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(457, 424)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 16)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "until"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FriStartMin
        '
        Me.FriStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FriStartMin.FormattingEnabled = True
        Me.FriStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.FriStartMin.Location = New System.Drawing.Point(373, 423)
        Me.FriStartMin.Name = "FriStartMin"
        Me.FriStartMin.Size = New System.Drawing.Size(77, 21)
        Me.FriStartMin.TabIndex = 35
        '
        'FriStartHour
        '
        Me.FriStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FriStartHour.FormattingEnabled = True
        Me.FriStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.FriStartHour.Location = New System.Drawing.Point(290, 423)
        Me.FriStartHour.Name = "FriStartHour"
        Me.FriStartHour.Size = New System.Drawing.Size(77, 21)
        Me.FriStartHour.TabIndex = 34
        '
        'SatEndMin
        '
        Me.SatEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SatEndMin.FormattingEnabled = True
        Me.SatEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.SatEndMin.Location = New System.Drawing.Point(582, 450)
        Me.SatEndMin.Name = "SatEndMin"
        Me.SatEndMin.Size = New System.Drawing.Size(77, 21)
        Me.SatEndMin.TabIndex = 43
        '
        'SatEndHour
        '
        Me.SatEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SatEndHour.FormattingEnabled = True
        Me.SatEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.SatEndHour.Location = New System.Drawing.Point(499, 450)
        Me.SatEndHour.Name = "SatEndHour"
        Me.SatEndHour.Size = New System.Drawing.Size(77, 21)
        Me.SatEndHour.TabIndex = 42
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(457, 451)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 16)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "until"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SatStartMin
        '
        Me.SatStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SatStartMin.FormattingEnabled = True
        Me.SatStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.SatStartMin.Location = New System.Drawing.Point(373, 450)
        Me.SatStartMin.Name = "SatStartMin"
        Me.SatStartMin.Size = New System.Drawing.Size(77, 21)
        Me.SatStartMin.TabIndex = 40
        '
        'SatStartHour
        '
        Me.SatStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SatStartHour.FormattingEnabled = True
        Me.SatStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.SatStartHour.Location = New System.Drawing.Point(290, 450)
        Me.SatStartHour.Name = "SatStartHour"
        Me.SatStartHour.Size = New System.Drawing.Size(77, 21)
        Me.SatStartHour.TabIndex = 39
        '
        'SunEndMin
        '
        Me.SunEndMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SunEndMin.FormattingEnabled = True
        Me.SunEndMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "59"})
        Me.SunEndMin.Location = New System.Drawing.Point(582, 477)
        Me.SunEndMin.Name = "SunEndMin"
        Me.SunEndMin.Size = New System.Drawing.Size(77, 21)
        Me.SunEndMin.TabIndex = 48
        '
        'SunEndHour
        '
        Me.SunEndHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SunEndHour.FormattingEnabled = True
        Me.SunEndHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.SunEndHour.Location = New System.Drawing.Point(499, 477)
        Me.SunEndHour.Name = "SunEndHour"
        Me.SunEndHour.Size = New System.Drawing.Size(77, 21)
        Me.SunEndHour.TabIndex = 47
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(457, 478)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 16)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "until"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SunStartMin
        '
        Me.SunStartMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SunStartMin.FormattingEnabled = True
        Me.SunStartMin.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.SunStartMin.Location = New System.Drawing.Point(373, 477)
        Me.SunStartMin.Name = "SunStartMin"
        Me.SunStartMin.Size = New System.Drawing.Size(77, 21)
        Me.SunStartMin.TabIndex = 45
        '
        'SunStartHour
        '
        Me.SunStartHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SunStartHour.FormattingEnabled = True
        Me.SunStartHour.Items.AddRange(New Object() {"12 AM", "1 AM", "2 AM", "3 AM", "4 AM", "5 AM", "6 AM", "7 AM", "8 AM", "9 AM", "10 AM", "11 AM", "12 PM", "1 PM", "2 PM", "3 PM", "4 PM", "5 PM", "6 PM", "7 PM", "8 PM", "9 PM", "10 PM", "11 PM"})
        Me.SunStartHour.Location = New System.Drawing.Point(290, 477)
        Me.SunStartHour.Name = "SunStartHour"
        Me.SunStartHour.Size = New System.Drawing.Size(77, 21)
        Me.SunStartHour.TabIndex = 44
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(454, 675)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 90)
        Me.btnDelete.TabIndex = 51
        Me.btnDelete.Tag = "btnColorGray"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(906, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 50
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 675)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 49
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'chkUnMon
        '
        Me.chkUnMon.AutoSize = True
        Me.chkUnMon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnMon.Location = New System.Drawing.Point(665, 315)
        Me.chkUnMon.Name = "chkUnMon"
        Me.chkUnMon.Size = New System.Drawing.Size(111, 20)
        Me.chkUnMon.TabIndex = 52
        Me.chkUnMon.Text = "Unavailable"
        Me.chkUnMon.UseVisualStyleBackColor = True
        '
        'chkUnTues
        '
        Me.chkUnTues.AutoSize = True
        Me.chkUnTues.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnTues.Location = New System.Drawing.Point(665, 342)
        Me.chkUnTues.Name = "chkUnTues"
        Me.chkUnTues.Size = New System.Drawing.Size(111, 20)
        Me.chkUnTues.TabIndex = 53
        Me.chkUnTues.Text = "Unavailable"
        Me.chkUnTues.UseVisualStyleBackColor = True
        '
        'chkUnWed
        '
        Me.chkUnWed.AutoSize = True
        Me.chkUnWed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnWed.Location = New System.Drawing.Point(665, 369)
        Me.chkUnWed.Name = "chkUnWed"
        Me.chkUnWed.Size = New System.Drawing.Size(111, 20)
        Me.chkUnWed.TabIndex = 54
        Me.chkUnWed.Text = "Unavailable"
        Me.chkUnWed.UseVisualStyleBackColor = True
        '
        'chkUnThur
        '
        Me.chkUnThur.AutoSize = True
        Me.chkUnThur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnThur.Location = New System.Drawing.Point(665, 396)
        Me.chkUnThur.Name = "chkUnThur"
        Me.chkUnThur.Size = New System.Drawing.Size(111, 20)
        Me.chkUnThur.TabIndex = 55
        Me.chkUnThur.Text = "Unavailable"
        Me.chkUnThur.UseVisualStyleBackColor = True
        '
        'chkUnFri
        '
        Me.chkUnFri.AutoSize = True
        Me.chkUnFri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnFri.Location = New System.Drawing.Point(665, 423)
        Me.chkUnFri.Name = "chkUnFri"
        Me.chkUnFri.Size = New System.Drawing.Size(111, 20)
        Me.chkUnFri.TabIndex = 56
        Me.chkUnFri.Text = "Unavailable"
        Me.chkUnFri.UseVisualStyleBackColor = True
        '
        'chkUnSat
        '
        Me.chkUnSat.AutoSize = True
        Me.chkUnSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnSat.Location = New System.Drawing.Point(665, 450)
        Me.chkUnSat.Name = "chkUnSat"
        Me.chkUnSat.Size = New System.Drawing.Size(111, 20)
        Me.chkUnSat.TabIndex = 57
        Me.chkUnSat.Text = "Unavailable"
        Me.chkUnSat.UseVisualStyleBackColor = True
        '
        'chkUnSun
        '
        Me.chkUnSun.AutoSize = True
        Me.chkUnSun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkUnSun.Location = New System.Drawing.Point(665, 477)
        Me.chkUnSun.Name = "chkUnSun"
        Me.chkUnSun.Size = New System.Drawing.Size(111, 20)
        Me.chkUnSun.TabIndex = 58
        Me.chkUnSun.Text = "Unavailable"
        Me.chkUnSun.UseVisualStyleBackColor = True
        '
        'frmMenu_Timesets_Edit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.chkUnSun)
        Me.Controls.Add(Me.chkUnSat)
        Me.Controls.Add(Me.chkUnFri)
        Me.Controls.Add(Me.chkUnThur)
        Me.Controls.Add(Me.chkUnWed)
        Me.Controls.Add(Me.chkUnTues)
        Me.Controls.Add(Me.chkUnMon)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.SunEndMin)
        Me.Controls.Add(Me.SunEndHour)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.SunStartMin)
        Me.Controls.Add(Me.SunStartHour)
        Me.Controls.Add(Me.SatEndMin)
        Me.Controls.Add(Me.SatEndHour)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.SatStartMin)
        Me.Controls.Add(Me.SatStartHour)
        Me.Controls.Add(Me.FriEndMin)
        Me.Controls.Add(Me.FriEndHour)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.FriStartMin)
        Me.Controls.Add(Me.FriStartHour)
        Me.Controls.Add(Me.ThurEndMin)
        Me.Controls.Add(Me.ThurEndHour)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ThurStartMin)
        Me.Controls.Add(Me.ThurStartHour)
        Me.Controls.Add(Me.WedEndMin)
        Me.Controls.Add(Me.WedEndHour)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.WedStartMin)
        Me.Controls.Add(Me.WedStartHour)
        Me.Controls.Add(Me.TuesEndMin)
        Me.Controls.Add(Me.TuesEndHour)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TuesStartMin)
        Me.Controls.Add(Me.TuesStartHour)
        Me.Controls.Add(Me.MonEndMin)
        Me.Controls.Add(Me.MonEndHour)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MonStartMin)
        Me.Controls.Add(Me.monStartHour)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Timesets_Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Timeset"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents monStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents MonStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MonEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents MonEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents TuesEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents TuesEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TuesStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents TuesStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents WedEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents WedEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents WedStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents WedStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents ThurEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents ThurEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ThurStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents ThurStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents FriEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents FriEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FriStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents FriStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents SatEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents SatEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SatStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents SatStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents SunEndMin As System.Windows.Forms.ComboBox
    Friend WithEvents SunEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SunStartMin As System.Windows.Forms.ComboBox
    Friend WithEvents SunStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkUnMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnTues As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnWed As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnThur As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnSat As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnSun As System.Windows.Forms.CheckBox
End Class
