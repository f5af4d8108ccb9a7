Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1Groesse = New System.Windows.Forms.Label()
        Me.Label2GPS = New System.Windows.Forms.Label()
        Me.Label3Artist = New System.Windows.Forms.Label()
        Me.LabelAspectRatio = New System.Windows.Forms.Label()
        Me.TextBoxLat = New System.Windows.Forms.TextBox()
        Me.TextBoxLon = New System.Windows.Forms.TextBox()
        Me.TextBoxHoh = New System.Windows.Forms.TextBox()
        Me.TextBoxArtist = New System.Windows.Forms.TextBox()
        Me.Button1Laden = New System.Windows.Forms.Button()
        Me.Button2Speichern = New System.Windows.Forms.Button()
        Me.TextBoxMod = New System.Windows.Forms.TextBox()
        Me.TextBoxMak = New System.Windows.Forms.TextBox()
        Me.Label5Make = New System.Windows.Forms.Label()
        Me.Label6Model = New System.Windows.Forms.Label()
        Me.GPSOK = New System.Windows.Forms.Label()
        Me.LabelShift = New System.Windows.Forms.Label()
        Me.Button3Ricoh = New System.Windows.Forms.Button()
        Me.Button4Google = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button5WellaRia = New System.Windows.Forms.Button()
        Me.Label4mhoch = New System.Windows.Forms.Label()
        Me.TextBoxLonR = New System.Windows.Forms.TextBox()
        Me.TextBoxLatR = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button9Histo = New System.Windows.Forms.Button()
        Me.Button8Null = New System.Windows.Forms.Button()
        Me.PictureBoxSlider = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label14Limit = New System.Windows.Forms.Label()
        Me.TrackBar3Limit = New System.Windows.Forms.TrackBar()
        Me.Radio300 = New System.Windows.Forms.RadioButton()
        Me.Radio200 = New System.Windows.Forms.RadioButton()
        Me.Radio100 = New System.Windows.Forms.RadioButton()
        Me.Radio000 = New System.Windows.Forms.RadioButton()
        Me.Button11HoriNull = New System.Windows.Forms.Button()
        Me.Button10HoriNeu = New System.Windows.Forms.Button()
        Me.Button7HoriKorr = New System.Windows.Forms.Button()
        Me.Button6HoriAuto = New System.Windows.Forms.Button()
        Me.TrackBar2HoriV = New System.Windows.Forms.TrackBar()
        Me.TrackBar1HoriH = New System.Windows.Forms.TrackBar()
        Me.Label13Horizont = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBox51Name = New System.Windows.Forms.TextBox()
        Me.Label59Name = New System.Windows.Forms.Label()
        Me.LangBox = New System.Windows.Forms.ComboBox()
        Me.Label57Language = New System.Windows.Forms.Label()
        Me.Button51Download = New System.Windows.Forms.Button()
        Me.Label56TempTxtLoc = New System.Windows.Forms.Label()
        Me.Label55TempTxt = New System.Windows.Forms.Label()
        Me.Label54BatchLoc = New System.Windows.Forms.Label()
        Me.Label53Batch = New System.Windows.Forms.Label()
        Me.Label52EXIFtoolLoc = New System.Windows.Forms.Label()
        Me.Label51EXIFtool = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button43Reset = New System.Windows.Forms.Button()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button42FarbPick = New System.Windows.Forms.Button()
        Me.Button41FarbWahl = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button00Help = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBoxSlider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.TrackBar3Limit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2HoriV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1HoriH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.No
        Me.PictureBox1.Location = New System.Drawing.Point(-295, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(205, 189)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1Groesse
        '
        Me.Label1Groesse.AutoSize = True
        Me.Label1Groesse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1Groesse.Location = New System.Drawing.Point(136, 10)
        Me.Label1Groesse.Name = "Label1Groesse"
        Me.Label1Groesse.Size = New System.Drawing.Size(52, 18)
        Me.Label1Groesse.TabIndex = 1
        Me.Label1Groesse.Text = "Größe"
        '
        'Label2GPS
        '
        Me.Label2GPS.AutoSize = True
        Me.Label2GPS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2GPS.Location = New System.Drawing.Point(15, 55)
        Me.Label2GPS.Name = "Label2GPS"
        Me.Label2GPS.Size = New System.Drawing.Size(42, 18)
        Me.Label2GPS.TabIndex = 2
        Me.Label2GPS.Text = "GPS"
        '
        'Label3Artist
        '
        Me.Label3Artist.AutoSize = True
        Me.Label3Artist.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3Artist.Location = New System.Drawing.Point(8, 145)
        Me.Label3Artist.Name = "Label3Artist"
        Me.Label3Artist.Size = New System.Drawing.Size(44, 18)
        Me.Label3Artist.TabIndex = 3
        Me.Label3Artist.Text = "Artist"
        '
        'LabelAspectRatio
        '
        Me.LabelAspectRatio.AutoSize = True
        Me.LabelAspectRatio.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAspectRatio.ForeColor = System.Drawing.Color.Blue
        Me.LabelAspectRatio.Location = New System.Drawing.Point(301, 10)
        Me.LabelAspectRatio.Name = "LabelAspectRatio"
        Me.LabelAspectRatio.Size = New System.Drawing.Size(19, 19)
        Me.LabelAspectRatio.TabIndex = 7
        Me.LabelAspectRatio.Text = "?"
        '
        'TextBoxLat
        '
        Me.TextBoxLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLat.Location = New System.Drawing.Point(61, 51)
        Me.TextBoxLat.Name = "TextBoxLat"
        Me.TextBoxLat.Size = New System.Drawing.Size(94, 26)
        Me.TextBoxLat.TabIndex = 8
        '
        'TextBoxLon
        '
        Me.TextBoxLon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLon.Location = New System.Drawing.Point(217, 51)
        Me.TextBoxLon.Name = "TextBoxLon"
        Me.TextBoxLon.Size = New System.Drawing.Size(94, 26)
        Me.TextBoxLon.TabIndex = 9
        '
        'TextBoxHoh
        '
        Me.TextBoxHoh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHoh.Location = New System.Drawing.Point(377, 51)
        Me.TextBoxHoh.Name = "TextBoxHoh"
        Me.TextBoxHoh.Size = New System.Drawing.Size(53, 26)
        Me.TextBoxHoh.TabIndex = 10
        '
        'TextBoxArtist
        '
        Me.TextBoxArtist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxArtist.Location = New System.Drawing.Point(61, 141)
        Me.TextBoxArtist.Name = "TextBoxArtist"
        Me.TextBoxArtist.Size = New System.Drawing.Size(428, 26)
        Me.TextBoxArtist.TabIndex = 11
        '
        'Button1Laden
        '
        Me.Button1Laden.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1Laden.Location = New System.Drawing.Point(2, 3)
        Me.Button1Laden.Name = "Button1Laden"
        Me.Button1Laden.Size = New System.Drawing.Size(121, 32)
        Me.Button1Laden.TabIndex = 12
        Me.Button1Laden.Text = "Laden"
        Me.Button1Laden.UseVisualStyleBackColor = True
        '
        'Button2Speichern
        '
        Me.Button2Speichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2Speichern.Location = New System.Drawing.Point(504, 3)
        Me.Button2Speichern.Name = "Button2Speichern"
        Me.Button2Speichern.Size = New System.Drawing.Size(121, 32)
        Me.Button2Speichern.TabIndex = 13
        Me.Button2Speichern.Text = "Speichern"
        Me.Button2Speichern.UseVisualStyleBackColor = True
        '
        'TextBoxMod
        '
        Me.TextBoxMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMod.Location = New System.Drawing.Point(243, 96)
        Me.TextBoxMod.Name = "TextBoxMod"
        Me.TextBoxMod.Size = New System.Drawing.Size(246, 26)
        Me.TextBoxMod.TabIndex = 16
        '
        'TextBoxMak
        '
        Me.TextBoxMak.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMak.Location = New System.Drawing.Point(61, 96)
        Me.TextBoxMak.Name = "TextBoxMak"
        Me.TextBoxMak.Size = New System.Drawing.Size(111, 26)
        Me.TextBoxMak.TabIndex = 15
        '
        'Label5Make
        '
        Me.Label5Make.AutoSize = True
        Me.Label5Make.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5Make.Location = New System.Drawing.Point(8, 100)
        Me.Label5Make.Name = "Label5Make"
        Me.Label5Make.Size = New System.Drawing.Size(47, 18)
        Me.Label5Make.TabIndex = 14
        Me.Label5Make.Text = "Make"
        '
        'Label6Model
        '
        Me.Label6Model.AutoSize = True
        Me.Label6Model.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6Model.Location = New System.Drawing.Point(186, 100)
        Me.Label6Model.Name = "Label6Model"
        Me.Label6Model.Size = New System.Drawing.Size(51, 18)
        Me.Label6Model.TabIndex = 17
        Me.Label6Model.Text = "Model"
        '
        'GPSOK
        '
        Me.GPSOK.AutoSize = True
        Me.GPSOK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPSOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GPSOK.Location = New System.Drawing.Point(473, 54)
        Me.GPSOK.Name = "GPSOK"
        Me.GPSOK.Size = New System.Drawing.Size(0, 19)
        Me.GPSOK.TabIndex = 19
        '
        'LabelShift
        '
        Me.LabelShift.AutoSize = True
        Me.LabelShift.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelShift.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShift.Location = New System.Drawing.Point(362, 10)
        Me.LabelShift.Name = "LabelShift"
        Me.LabelShift.Size = New System.Drawing.Size(65, 18)
        Me.LabelShift.TabIndex = 20
        Me.LabelShift.Text = "Shift = 0"
        '
        'Button3Ricoh
        '
        Me.Button3Ricoh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3Ricoh.Location = New System.Drawing.Point(504, 93)
        Me.Button3Ricoh.Name = "Button3Ricoh"
        Me.Button3Ricoh.Size = New System.Drawing.Size(121, 32)
        Me.Button3Ricoh.TabIndex = 21
        Me.Button3Ricoh.Text = "Ricoh Theta"
        Me.Button3Ricoh.UseVisualStyleBackColor = True
        '
        'Button4Google
        '
        Me.Button4Google.Enabled = False
        Me.Button4Google.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4Google.Location = New System.Drawing.Point(504, 48)
        Me.Button4Google.Name = "Button4Google"
        Me.Button4Google.Size = New System.Drawing.Size(121, 32)
        Me.Button4Google.TabIndex = 22
        Me.Button4Google.Text = "GoogleMaps"
        Me.Button4Google.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button5WellaRia)
        Me.Panel1.Controls.Add(Me.Label4mhoch)
        Me.Panel1.Controls.Add(Me.TextBoxLonR)
        Me.Panel1.Controls.Add(Me.Button4Google)
        Me.Panel1.Controls.Add(Me.TextBoxLatR)
        Me.Panel1.Controls.Add(Me.TextBoxLon)
        Me.Panel1.Controls.Add(Me.Button3Ricoh)
        Me.Panel1.Controls.Add(Me.Label1Groesse)
        Me.Panel1.Controls.Add(Me.LabelShift)
        Me.Panel1.Controls.Add(Me.Label2GPS)
        Me.Panel1.Controls.Add(Me.GPSOK)
        Me.Panel1.Controls.Add(Me.Label3Artist)
        Me.Panel1.Controls.Add(Me.Label6Model)
        Me.Panel1.Controls.Add(Me.TextBoxMod)
        Me.Panel1.Controls.Add(Me.TextBoxMak)
        Me.Panel1.Controls.Add(Me.LabelAspectRatio)
        Me.Panel1.Controls.Add(Me.Label5Make)
        Me.Panel1.Controls.Add(Me.TextBoxLat)
        Me.Panel1.Controls.Add(Me.Button2Speichern)
        Me.Panel1.Controls.Add(Me.TextBoxHoh)
        Me.Panel1.Controls.Add(Me.Button1Laden)
        Me.Panel1.Controls.Add(Me.TextBoxArtist)
        Me.Panel1.Location = New System.Drawing.Point(692, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(629, 173)
        Me.Panel1.TabIndex = 23
        '
        'Button5WellaRia
        '
        Me.Button5WellaRia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5WellaRia.Location = New System.Drawing.Point(504, 138)
        Me.Button5WellaRia.Name = "Button5WellaRia"
        Me.Button5WellaRia.Size = New System.Drawing.Size(121, 32)
        Me.Button5WellaRia.TabIndex = 26
        Me.Button5WellaRia.Text = "Name"
        Me.Button5WellaRia.UseVisualStyleBackColor = True
        '
        'Label4mhoch
        '
        Me.Label4mhoch.AutoSize = True
        Me.Label4mhoch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4mhoch.Location = New System.Drawing.Point(435, 55)
        Me.Label4mhoch.Name = "Label4mhoch"
        Me.Label4mhoch.Size = New System.Drawing.Size(58, 18)
        Me.Label4mhoch.TabIndex = 25
        Me.Label4mhoch.Text = "m hoch"
        '
        'TextBoxLonR
        '
        Me.TextBoxLonR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLonR.Location = New System.Drawing.Point(317, 51)
        Me.TextBoxLonR.Name = "TextBoxLonR"
        Me.TextBoxLonR.Size = New System.Drawing.Size(27, 26)
        Me.TextBoxLonR.TabIndex = 24
        Me.TextBoxLonR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxLatR
        '
        Me.TextBoxLatR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLatR.Location = New System.Drawing.Point(161, 51)
        Me.TextBoxLatR.Name = "TextBoxLatR"
        Me.TextBoxLatR.Size = New System.Drawing.Size(27, 26)
        Me.TextBoxLatR.TabIndex = 23
        Me.TextBoxLatR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button9Histo)
        Me.Panel2.Controls.Add(Me.Button8Null)
        Me.Panel2.Controls.Add(Me.PictureBoxSlider)
        Me.Panel2.Location = New System.Drawing.Point(724, 277)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(629, 173)
        Me.Panel2.TabIndex = 24
        Me.Panel2.Visible = False
        '
        'Button9Histo
        '
        Me.Button9Histo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9Histo.Location = New System.Drawing.Point(482, 138)
        Me.Button9Histo.Name = "Button9Histo"
        Me.Button9Histo.Size = New System.Drawing.Size(143, 32)
        Me.Button9Histo.TabIndex = 31
        Me.Button9Histo.Text = "Histogramm"
        Me.Button9Histo.UseVisualStyleBackColor = True
        '
        'Button8Null
        '
        Me.Button8Null.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8Null.Location = New System.Drawing.Point(359, 138)
        Me.Button8Null.Name = "Button8Null"
        Me.Button8Null.Size = New System.Drawing.Size(117, 32)
        Me.Button8Null.TabIndex = 30
        Me.Button8Null.Text = "Null"
        Me.Button8Null.UseVisualStyleBackColor = True
        '
        'PictureBoxSlider
        '
        Me.PictureBoxSlider.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxSlider.Name = "PictureBoxSlider"
        Me.PictureBoxSlider.Size = New System.Drawing.Size(624, 170)
        Me.PictureBoxSlider.TabIndex = 29
        Me.PictureBoxSlider.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label14Limit)
        Me.Panel3.Controls.Add(Me.TrackBar3Limit)
        Me.Panel3.Controls.Add(Me.Radio300)
        Me.Panel3.Controls.Add(Me.Radio200)
        Me.Panel3.Controls.Add(Me.Radio100)
        Me.Panel3.Controls.Add(Me.Radio000)
        Me.Panel3.Controls.Add(Me.Button11HoriNull)
        Me.Panel3.Controls.Add(Me.Button10HoriNeu)
        Me.Panel3.Controls.Add(Me.Button7HoriKorr)
        Me.Panel3.Controls.Add(Me.Button6HoriAuto)
        Me.Panel3.Controls.Add(Me.TrackBar2HoriV)
        Me.Panel3.Controls.Add(Me.TrackBar1HoriH)
        Me.Panel3.Controls.Add(Me.Label13Horizont)
        Me.Panel3.Location = New System.Drawing.Point(688, 208)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(629, 173)
        Me.Panel3.TabIndex = 36
        Me.Panel3.Visible = False
        '
        'Label14Limit
        '
        Me.Label14Limit.AutoSize = True
        Me.Label14Limit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14Limit.Location = New System.Drawing.Point(296, 44)
        Me.Label14Limit.Name = "Label14Limit"
        Me.Label14Limit.Size = New System.Drawing.Size(58, 18)
        Me.Label14Limit.TabIndex = 23
        Me.Label14Limit.Text = "Grenze"
        '
        'TrackBar3Limit
        '
        Me.TrackBar3Limit.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar3Limit.LargeChange = 1
        Me.TrackBar3Limit.Location = New System.Drawing.Point(268, 68)
        Me.TrackBar3Limit.Maximum = 240
        Me.TrackBar3Limit.Minimum = 10
        Me.TrackBar3Limit.Name = "TrackBar3Limit"
        Me.TrackBar3Limit.Size = New System.Drawing.Size(252, 45)
        Me.TrackBar3Limit.TabIndex = 22
        Me.TrackBar3Limit.TickFrequency = 25
        Me.TrackBar3Limit.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar3Limit.Value = 100
        '
        'Radio300
        '
        Me.Radio300.AutoSize = True
        Me.Radio300.Location = New System.Drawing.Point(526, 13)
        Me.Radio300.Name = "Radio300"
        Me.Radio300.Size = New System.Drawing.Size(43, 17)
        Me.Radio300.TabIndex = 21
        Me.Radio300.Text = "300"
        Me.Radio300.UseVisualStyleBackColor = True
        '
        'Radio200
        '
        Me.Radio200.AutoSize = True
        Me.Radio200.Location = New System.Drawing.Point(526, 33)
        Me.Radio200.Name = "Radio200"
        Me.Radio200.Size = New System.Drawing.Size(43, 17)
        Me.Radio200.TabIndex = 20
        Me.Radio200.Text = "200"
        Me.Radio200.UseVisualStyleBackColor = True
        '
        'Radio100
        '
        Me.Radio100.AutoSize = True
        Me.Radio100.Location = New System.Drawing.Point(526, 53)
        Me.Radio100.Name = "Radio100"
        Me.Radio100.Size = New System.Drawing.Size(43, 17)
        Me.Radio100.TabIndex = 19
        Me.Radio100.Text = "100"
        Me.Radio100.UseVisualStyleBackColor = True
        '
        'Radio000
        '
        Me.Radio000.AutoSize = True
        Me.Radio000.Checked = True
        Me.Radio000.Location = New System.Drawing.Point(526, 73)
        Me.Radio000.Name = "Radio000"
        Me.Radio000.Size = New System.Drawing.Size(43, 17)
        Me.Radio000.TabIndex = 18
        Me.Radio000.TabStop = True
        Me.Radio000.Text = "000"
        Me.Radio000.UseVisualStyleBackColor = True
        '
        'Button11HoriNull
        '
        Me.Button11HoriNull.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11HoriNull.Location = New System.Drawing.Point(141, 44)
        Me.Button11HoriNull.Name = "Button11HoriNull"
        Me.Button11HoriNull.Size = New System.Drawing.Size(121, 32)
        Me.Button11HoriNull.TabIndex = 17
        Me.Button11HoriNull.Text = "Null"
        Me.Button11HoriNull.UseVisualStyleBackColor = True
        '
        'Button10HoriNeu
        '
        Me.Button10HoriNeu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10HoriNeu.Location = New System.Drawing.Point(141, 82)
        Me.Button10HoriNeu.Name = "Button10HoriNeu"
        Me.Button10HoriNeu.Size = New System.Drawing.Size(121, 32)
        Me.Button10HoriNeu.TabIndex = 16
        Me.Button10HoriNeu.Text = "neu laden"
        Me.Button10HoriNeu.UseVisualStyleBackColor = True
        '
        'Button7HoriKorr
        '
        Me.Button7HoriKorr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7HoriKorr.Location = New System.Drawing.Point(14, 82)
        Me.Button7HoriKorr.Name = "Button7HoriKorr"
        Me.Button7HoriKorr.Size = New System.Drawing.Size(121, 32)
        Me.Button7HoriKorr.TabIndex = 15
        Me.Button7HoriKorr.Text = "korrigieren"
        Me.Button7HoriKorr.UseVisualStyleBackColor = True
        '
        'Button6HoriAuto
        '
        Me.Button6HoriAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6HoriAuto.Location = New System.Drawing.Point(13, 44)
        Me.Button6HoriAuto.Name = "Button6HoriAuto"
        Me.Button6HoriAuto.Size = New System.Drawing.Size(121, 32)
        Me.Button6HoriAuto.TabIndex = 14
        Me.Button6HoriAuto.Text = "automatisch"
        Me.Button6HoriAuto.UseVisualStyleBackColor = True
        '
        'TrackBar2HoriV
        '
        Me.TrackBar2HoriV.LargeChange = 1
        Me.TrackBar2HoriV.Location = New System.Drawing.Point(574, 7)
        Me.TrackBar2HoriV.Maximum = 100
        Me.TrackBar2HoriV.Name = "TrackBar2HoriV"
        Me.TrackBar2HoriV.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar2HoriV.Size = New System.Drawing.Size(45, 162)
        Me.TrackBar2HoriV.TabIndex = 5
        Me.TrackBar2HoriV.TickFrequency = 5
        Me.TrackBar2HoriV.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TrackBar1HoriH
        '
        Me.TrackBar1HoriH.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar1HoriH.LargeChange = 1
        Me.TrackBar1HoriH.Location = New System.Drawing.Point(15, 124)
        Me.TrackBar1HoriH.Maximum = 180
        Me.TrackBar1HoriH.Minimum = -180
        Me.TrackBar1HoriH.Name = "TrackBar1HoriH"
        Me.TrackBar1HoriH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar1HoriH.Size = New System.Drawing.Size(562, 45)
        Me.TrackBar1HoriH.TabIndex = 4
        Me.TrackBar1HoriH.TickFrequency = 15
        Me.TrackBar1HoriH.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar1HoriH.Value = -10
        '
        'Label13Horizont
        '
        Me.Label13Horizont.AutoSize = True
        Me.Label13Horizont.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13Horizont.Location = New System.Drawing.Point(13, 13)
        Me.Label13Horizont.Name = "Label13Horizont"
        Me.Label13Horizont.Size = New System.Drawing.Size(65, 18)
        Me.Label13Horizont.TabIndex = 3
        Me.Label13Horizont.Text = "Horizont"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TextBox51Name)
        Me.Panel5.Controls.Add(Me.Label59Name)
        Me.Panel5.Controls.Add(Me.LangBox)
        Me.Panel5.Controls.Add(Me.Label57Language)
        Me.Panel5.Controls.Add(Me.Button51Download)
        Me.Panel5.Controls.Add(Me.Label56TempTxtLoc)
        Me.Panel5.Controls.Add(Me.Label55TempTxt)
        Me.Panel5.Controls.Add(Me.Label54BatchLoc)
        Me.Panel5.Controls.Add(Me.Label53Batch)
        Me.Panel5.Controls.Add(Me.Label52EXIFtoolLoc)
        Me.Panel5.Controls.Add(Me.Label51EXIFtool)
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Location = New System.Drawing.Point(33, 217)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(629, 173)
        Me.Panel5.TabIndex = 25
        Me.Panel5.Visible = False
        '
        'TextBox51Name
        '
        Me.TextBox51Name.Location = New System.Drawing.Point(110, 97)
        Me.TextBox51Name.Name = "TextBox51Name"
        Me.TextBox51Name.Size = New System.Drawing.Size(290, 20)
        Me.TextBox51Name.TabIndex = 40
        Me.TextBox51Name.Text = "Name"
        '
        'Label59Name
        '
        Me.Label59Name.AutoSize = True
        Me.Label59Name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59Name.Location = New System.Drawing.Point(8, 100)
        Me.Label59Name.Name = "Label59Name"
        Me.Label59Name.Size = New System.Drawing.Size(88, 18)
        Me.Label59Name.TabIndex = 39
        Me.Label59Name.Text = "Mein Name"
        '
        'LangBox
        '
        Me.LangBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LangBox.FormattingEnabled = True
        Me.LangBox.Items.AddRange(New Object() {"english", "deutsch"})
        Me.LangBox.Location = New System.Drawing.Point(110, 130)
        Me.LangBox.Name = "LangBox"
        Me.LangBox.Size = New System.Drawing.Size(121, 21)
        Me.LangBox.TabIndex = 38
        Me.LangBox.Text = "select Language"
        '
        'Label57Language
        '
        Me.Label57Language.AutoSize = True
        Me.Label57Language.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57Language.Location = New System.Drawing.Point(8, 130)
        Me.Label57Language.Name = "Label57Language"
        Me.Label57Language.Size = New System.Drawing.Size(71, 18)
        Me.Label57Language.TabIndex = 37
        Me.Label57Language.Text = "Sprache:"
        '
        'Button51Download
        '
        Me.Button51Download.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51Download.Location = New System.Drawing.Point(463, 5)
        Me.Button51Download.Name = "Button51Download"
        Me.Button51Download.Size = New System.Drawing.Size(161, 32)
        Me.Button51Download.TabIndex = 36
        Me.Button51Download.Text = "EXIFtool Download"
        Me.Button51Download.UseVisualStyleBackColor = True
        '
        'Label56TempTxtLoc
        '
        Me.Label56TempTxtLoc.AutoSize = True
        Me.Label56TempTxtLoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label56TempTxtLoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56TempTxtLoc.Location = New System.Drawing.Point(107, 70)
        Me.Label56TempTxtLoc.Name = "Label56TempTxtLoc"
        Me.Label56TempTxtLoc.Size = New System.Drawing.Size(72, 18)
        Me.Label56TempTxtLoc.TabIndex = 35
        Me.Label56TempTxtLoc.Text = "EXIFtool:"
        '
        'Label55TempTxt
        '
        Me.Label55TempTxt.AutoSize = True
        Me.Label55TempTxt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55TempTxt.Location = New System.Drawing.Point(8, 70)
        Me.Label55TempTxt.Name = "Label55TempTxt"
        Me.Label55TempTxt.Size = New System.Drawing.Size(85, 18)
        Me.Label55TempTxt.TabIndex = 34
        Me.Label55TempTxt.Text = "Temp. Text:"
        '
        'Label54BatchLoc
        '
        Me.Label54BatchLoc.AutoSize = True
        Me.Label54BatchLoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label54BatchLoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54BatchLoc.Location = New System.Drawing.Point(107, 40)
        Me.Label54BatchLoc.Name = "Label54BatchLoc"
        Me.Label54BatchLoc.Size = New System.Drawing.Size(72, 18)
        Me.Label54BatchLoc.TabIndex = 33
        Me.Label54BatchLoc.Text = "EXIFtool:"
        '
        'Label53Batch
        '
        Me.Label53Batch.AutoSize = True
        Me.Label53Batch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53Batch.Location = New System.Drawing.Point(8, 40)
        Me.Label53Batch.Name = "Label53Batch"
        Me.Label53Batch.Size = New System.Drawing.Size(98, 18)
        Me.Label53Batch.TabIndex = 32
        Me.Label53Batch.Text = "Temp. Batch:"
        '
        'Label52EXIFtoolLoc
        '
        Me.Label52EXIFtoolLoc.AutoSize = True
        Me.Label52EXIFtoolLoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label52EXIFtoolLoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52EXIFtoolLoc.Location = New System.Drawing.Point(107, 10)
        Me.Label52EXIFtoolLoc.Name = "Label52EXIFtoolLoc"
        Me.Label52EXIFtoolLoc.Size = New System.Drawing.Size(72, 18)
        Me.Label52EXIFtoolLoc.TabIndex = 31
        Me.Label52EXIFtoolLoc.Text = "EXIFtool:"
        '
        'Label51EXIFtool
        '
        Me.Label51EXIFtool.AutoSize = True
        Me.Label51EXIFtool.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51EXIFtool.Location = New System.Drawing.Point(8, 10)
        Me.Label51EXIFtool.Name = "Label51EXIFtool"
        Me.Label51EXIFtool.Size = New System.Drawing.Size(72, 18)
        Me.Label51EXIFtool.TabIndex = 30
        Me.Label51EXIFtool.Text = "EXIFtool:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(636, 198)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(628, 172)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Steuerung"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel4.Controls.Add(Me.Button43Reset)
        Me.Panel4.Controls.Add(Me.TrackBar2)
        Me.Panel4.Controls.Add(Me.TrackBar1)
        Me.Panel4.Controls.Add(Me.PictureBox2)
        Me.Panel4.Controls.Add(Me.Button42FarbPick)
        Me.Panel4.Controls.Add(Me.Button41FarbWahl)
        Me.Panel4.Location = New System.Drawing.Point(6, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(629, 173)
        Me.Panel4.TabIndex = 26
        '
        'Button43Reset
        '
        Me.Button43Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43Reset.Location = New System.Drawing.Point(9, 85)
        Me.Button43Reset.Name = "Button43Reset"
        Me.Button43Reset.Size = New System.Drawing.Size(151, 32)
        Me.Button43Reset.TabIndex = 18
        Me.Button43Reset.Text = "Reset"
        Me.Button43Reset.UseVisualStyleBackColor = True
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TrackBar2.Location = New System.Drawing.Point(522, 7)
        Me.TrackBar2.Maximum = 99
        Me.TrackBar2.Minimum = 2
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar2.Size = New System.Drawing.Size(45, 160)
        Me.TrackBar2.TabIndex = 17
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar2.Value = 99
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TrackBar1.Location = New System.Drawing.Point(215, 7)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 3
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.Size = New System.Drawing.Size(45, 160)
        Me.TrackBar1.TabIndex = 16
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar1.Value = 100
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(266, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(250, 160)
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'Button42FarbPick
        '
        Me.Button42FarbPick.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42FarbPick.Location = New System.Drawing.Point(9, 47)
        Me.Button42FarbPick.Name = "Button42FarbPick"
        Me.Button42FarbPick.Size = New System.Drawing.Size(151, 32)
        Me.Button42FarbPick.TabIndex = 14
        Me.Button42FarbPick.Text = "Farbe aus Bild"
        Me.Button42FarbPick.UseVisualStyleBackColor = True
        '
        'Button41FarbWahl
        '
        Me.Button41FarbWahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41FarbWahl.Location = New System.Drawing.Point(9, 9)
        Me.Button41FarbWahl.Name = "Button41FarbWahl"
        Me.Button41FarbWahl.Size = New System.Drawing.Size(151, 32)
        Me.Button41FarbWahl.TabIndex = 13
        Me.Button41FarbWahl.Text = "Farbe wählen"
        Me.Button41FarbWahl.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(628, 172)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Farben"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(628, 172)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Horizont"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(628, 172)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Himmel"
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(628, 172)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Einstellungen"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Button00Help
        '
        Me.Button00Help.Location = New System.Drawing.Point(609, 4)
        Me.Button00Help.Name = "Button00Help"
        Me.Button00Help.Size = New System.Drawing.Size(31, 19)
        Me.Button00Help.TabIndex = 27
        Me.Button00Help.Text = "?"
        Me.Button00Help.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1361, 462)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Button00Help)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel5)
        Me.Name = "Form1"
        Me.Text = "PanoFix"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBoxSlider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TrackBar3Limit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2HoriV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1HoriH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1Groesse As System.Windows.Forms.Label
    Friend WithEvents Label2GPS As System.Windows.Forms.Label
    Friend WithEvents Label3Artist As System.Windows.Forms.Label
    Friend WithEvents LabelAspectRatio As System.Windows.Forms.Label
    Friend WithEvents TextBoxLat As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLon As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHoh As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxArtist As System.Windows.Forms.TextBox
    Friend WithEvents Button1Laden As System.Windows.Forms.Button
    Friend WithEvents Button2Speichern As System.Windows.Forms.Button
    Friend WithEvents TextBoxMod As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMak As System.Windows.Forms.TextBox
    Friend WithEvents Label5Make As System.Windows.Forms.Label
    Friend WithEvents Label6Model As System.Windows.Forms.Label
    Friend WithEvents GPSOK As System.Windows.Forms.Label
    Friend WithEvents LabelShift As System.Windows.Forms.Label
    Friend WithEvents Button3Ricoh As System.Windows.Forms.Button
    Friend WithEvents Button4Google As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxLonR As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLatR As System.Windows.Forms.TextBox
    Friend WithEvents Label4mhoch As System.Windows.Forms.Label
    Friend WithEvents Button5WellaRia As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxSlider As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button8Null As System.Windows.Forms.Button
    Friend WithEvents Button9Histo As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label51EXIFtool As System.Windows.Forms.Label
    Friend WithEvents Label54BatchLoc As System.Windows.Forms.Label
    Friend WithEvents Label53Batch As System.Windows.Forms.Label
    Friend WithEvents Label52EXIFtoolLoc As System.Windows.Forms.Label
    Friend WithEvents Label56TempTxtLoc As System.Windows.Forms.Label
    Friend WithEvents Label55TempTxt As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label13Horizont As System.Windows.Forms.Label
    Friend WithEvents TrackBar2HoriV As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar1HoriH As System.Windows.Forms.TrackBar
    Friend WithEvents Button6HoriAuto As System.Windows.Forms.Button
    Friend WithEvents Button7HoriKorr As System.Windows.Forms.Button
    Friend WithEvents Button10HoriNeu As System.Windows.Forms.Button
    Friend WithEvents Button11HoriNull As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button42FarbPick As System.Windows.Forms.Button
    Friend WithEvents Button41FarbWahl As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Button43Reset As System.Windows.Forms.Button
    Friend WithEvents Button00Help As System.Windows.Forms.Button
    Friend WithEvents Button51Download As System.Windows.Forms.Button
    Friend WithEvents LangBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label57Language As System.Windows.Forms.Label
    Friend WithEvents TextBox51Name As System.Windows.Forms.TextBox
    Friend WithEvents Label59Name As System.Windows.Forms.Label
    Friend WithEvents Radio300 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio200 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio100 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio000 As System.Windows.Forms.RadioButton
    Friend WithEvents TrackBar3Limit As System.Windows.Forms.TrackBar
    Friend WithEvents Label14Limit As System.Windows.Forms.Label
End Class
