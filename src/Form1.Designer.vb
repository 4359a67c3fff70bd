Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MyTimer As System.Windows.Forms.Timer
    Friend WithEvents MyTimer2 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPointsUser As System.Windows.Forms.TextBox
    Friend WithEvents RdbPt10 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt8 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt6 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt5 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt3 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt4 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt7 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPt9 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPtUser As System.Windows.Forms.RadioButton
    Friend WithEvents DataGrid1 As MyDataGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLevelUser As System.Windows.Forms.TextBox
    Friend WithEvents RdbLev10 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev8 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev6 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev5 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev3 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev4 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev7 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLev9 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLevUser As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSolUser As System.Windows.Forms.TextBox
    Friend WithEvents RdbSol8 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol6 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol4 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol3 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol5 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSol7 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSolUser As System.Windows.Forms.RadioButton
    Friend WithEvents ChxBoxCaption As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnFonts As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnClip As System.Windows.Forms.Button
    Friend WithEvents BtnImage As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MyTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MyTimer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnFonts = New System.Windows.Forms.Button
        Me.CmbBox1 = New System.Windows.Forms.ComboBox
        Me.ChxBoxCaption = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TxtSolUser = New System.Windows.Forms.TextBox
        Me.RdbSol8 = New System.Windows.Forms.RadioButton
        Me.RdbSol6 = New System.Windows.Forms.RadioButton
        Me.RdbSol4 = New System.Windows.Forms.RadioButton
        Me.RdbSol3 = New System.Windows.Forms.RadioButton
        Me.RdbSol1 = New System.Windows.Forms.RadioButton
        Me.RdbSol2 = New System.Windows.Forms.RadioButton
        Me.RdbSol5 = New System.Windows.Forms.RadioButton
        Me.RdbSol7 = New System.Windows.Forms.RadioButton
        Me.RdbSolUser = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtPointsUser = New System.Windows.Forms.TextBox
        Me.RdbPt10 = New System.Windows.Forms.RadioButton
        Me.RdbPt8 = New System.Windows.Forms.RadioButton
        Me.RdbPt6 = New System.Windows.Forms.RadioButton
        Me.RdbPt5 = New System.Windows.Forms.RadioButton
        Me.RdbPt3 = New System.Windows.Forms.RadioButton
        Me.RdbPt4 = New System.Windows.Forms.RadioButton
        Me.RdbPt7 = New System.Windows.Forms.RadioButton
        Me.RdbPt9 = New System.Windows.Forms.RadioButton
        Me.RdbPtUser = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtLevelUser = New System.Windows.Forms.TextBox
        Me.RdbLev10 = New System.Windows.Forms.RadioButton
        Me.RdbLev8 = New System.Windows.Forms.RadioButton
        Me.RdbLev6 = New System.Windows.Forms.RadioButton
        Me.RdbLev5 = New System.Windows.Forms.RadioButton
        Me.RdbLev3 = New System.Windows.Forms.RadioButton
        Me.RdbLev4 = New System.Windows.Forms.RadioButton
        Me.RdbLev7 = New System.Windows.Forms.RadioButton
        Me.RdbLev9 = New System.Windows.Forms.RadioButton
        Me.RdbLevUser = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.DataGrid1 = New EcoConcept.MyDataGrid
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BtnImage = New System.Windows.Forms.Button
        Me.BtnClip = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(728, 640)
        Me.Panel1.TabIndex = 0
        '
        'MyTimer
        '
        Me.MyTimer.Interval = 1
        '
        'MyTimer2
        '
        Me.MyTimer2.Interval = 1
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.BtnFonts)
        Me.Panel2.Controls.Add(Me.CmbBox1)
        Me.Panel2.Controls.Add(Me.ChxBoxCaption)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.DataGrid1)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Location = New System.Drawing.Point(0, 638)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(728, 32)
        Me.Panel2.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(552, 352)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 40)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Test Font"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnFonts
        '
        Me.BtnFonts.Font = New System.Drawing.Font("Courier New", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFonts.Location = New System.Drawing.Point(440, 352)
        Me.BtnFonts.Name = "BtnFonts"
        Me.BtnFonts.Size = New System.Drawing.Size(104, 32)
        Me.BtnFonts.TabIndex = 20
        Me.BtnFonts.Text = "Fonts"
        '
        'CmbBox1
        '
        Me.CmbBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbBox1.Items.AddRange(New Object() {"Bottom", "Top", "Left", "Right"})
        Me.CmbBox1.Location = New System.Drawing.Point(224, 360)
        Me.CmbBox1.Name = "CmbBox1"
        Me.CmbBox1.Size = New System.Drawing.Size(176, 21)
        Me.CmbBox1.TabIndex = 19
        Me.CmbBox1.Text = "Bottom"
        Me.CmbBox1.Visible = False
        '
        'ChxBoxCaption
        '
        Me.ChxBoxCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChxBoxCaption.Location = New System.Drawing.Point(16, 360)
        Me.ChxBoxCaption.Name = "ChxBoxCaption"
        Me.ChxBoxCaption.Size = New System.Drawing.Size(216, 24)
        Me.ChxBoxCaption.TabIndex = 18
        Me.ChxBoxCaption.Text = "Include solution captions in diagram"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.TxtSolUser)
        Me.GroupBox3.Controls.Add(Me.RdbSol8)
        Me.GroupBox3.Controls.Add(Me.RdbSol6)
        Me.GroupBox3.Controls.Add(Me.RdbSol4)
        Me.GroupBox3.Controls.Add(Me.RdbSol3)
        Me.GroupBox3.Controls.Add(Me.RdbSol1)
        Me.GroupBox3.Controls.Add(Me.RdbSol2)
        Me.GroupBox3.Controls.Add(Me.RdbSol5)
        Me.GroupBox3.Controls.Add(Me.RdbSol7)
        Me.GroupBox3.Controls.Add(Me.RdbSolUser)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(712, 40)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Number of solutions to compare:"
        '
        'TxtSolUser
        '
        Me.TxtSolUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSolUser.Enabled = False
        Me.TxtSolUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSolUser.Location = New System.Drawing.Point(510, 12)
        Me.TxtSolUser.Name = "TxtSolUser"
        Me.TxtSolUser.Size = New System.Drawing.Size(192, 20)
        Me.TxtSolUser.TabIndex = 12
        Me.TxtSolUser.Text = ""
        Me.TxtSolUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RdbSol8
        '
        Me.RdbSol8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol8.Location = New System.Drawing.Point(352, 16)
        Me.RdbSol8.Name = "RdbSol8"
        Me.RdbSol8.Size = New System.Drawing.Size(40, 16)
        Me.RdbSol8.TabIndex = 10
        Me.RdbSol8.Text = "8"
        '
        'RdbSol6
        '
        Me.RdbSol6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol6.Location = New System.Drawing.Point(256, 16)
        Me.RdbSol6.Name = "RdbSol6"
        Me.RdbSol6.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol6.TabIndex = 8
        Me.RdbSol6.Text = "6"
        '
        'RdbSol4
        '
        Me.RdbSol4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol4.Location = New System.Drawing.Point(160, 16)
        Me.RdbSol4.Name = "RdbSol4"
        Me.RdbSol4.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol4.TabIndex = 6
        Me.RdbSol4.Text = "4"
        '
        'RdbSol3
        '
        Me.RdbSol3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol3.Location = New System.Drawing.Point(112, 16)
        Me.RdbSol3.Name = "RdbSol3"
        Me.RdbSol3.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol3.TabIndex = 5
        Me.RdbSol3.Text = "3"
        '
        'RdbSol1
        '
        Me.RdbSol1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol1.Location = New System.Drawing.Point(16, 16)
        Me.RdbSol1.Name = "RdbSol1"
        Me.RdbSol1.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol1.TabIndex = 0
        Me.RdbSol1.Text = "1"
        '
        'RdbSol2
        '
        Me.RdbSol2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol2.Location = New System.Drawing.Point(64, 16)
        Me.RdbSol2.Name = "RdbSol2"
        Me.RdbSol2.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol2.TabIndex = 4
        Me.RdbSol2.Text = "2"
        '
        'RdbSol5
        '
        Me.RdbSol5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol5.Location = New System.Drawing.Point(208, 16)
        Me.RdbSol5.Name = "RdbSol5"
        Me.RdbSol5.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol5.TabIndex = 7
        Me.RdbSol5.Text = "5"
        '
        'RdbSol7
        '
        Me.RdbSol7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSol7.Location = New System.Drawing.Point(304, 16)
        Me.RdbSol7.Name = "RdbSol7"
        Me.RdbSol7.Size = New System.Drawing.Size(32, 16)
        Me.RdbSol7.TabIndex = 9
        Me.RdbSol7.Text = "7"
        '
        'RdbSolUser
        '
        Me.RdbSolUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSolUser.Location = New System.Drawing.Point(408, 16)
        Me.RdbSolUser.Name = "RdbSolUser"
        Me.RdbSolUser.Size = New System.Drawing.Size(96, 16)
        Me.RdbSolUser.TabIndex = 11
        Me.RdbSolUser.Text = "User defined:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TxtPointsUser)
        Me.GroupBox1.Controls.Add(Me.RdbPt10)
        Me.GroupBox1.Controls.Add(Me.RdbPt8)
        Me.GroupBox1.Controls.Add(Me.RdbPt6)
        Me.GroupBox1.Controls.Add(Me.RdbPt5)
        Me.GroupBox1.Controls.Add(Me.RdbPt3)
        Me.GroupBox1.Controls.Add(Me.RdbPt4)
        Me.GroupBox1.Controls.Add(Me.RdbPt7)
        Me.GroupBox1.Controls.Add(Me.RdbPt9)
        Me.GroupBox1.Controls.Add(Me.RdbPtUser)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(712, 40)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Number of points on diagram:"
        '
        'TxtPointsUser
        '
        Me.TxtPointsUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPointsUser.Enabled = False
        Me.TxtPointsUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPointsUser.Location = New System.Drawing.Point(510, 12)
        Me.TxtPointsUser.Name = "TxtPointsUser"
        Me.TxtPointsUser.Size = New System.Drawing.Size(192, 20)
        Me.TxtPointsUser.TabIndex = 12
        Me.TxtPointsUser.Text = ""
        Me.TxtPointsUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RdbPt10
        '
        Me.RdbPt10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt10.Location = New System.Drawing.Point(352, 16)
        Me.RdbPt10.Name = "RdbPt10"
        Me.RdbPt10.Size = New System.Drawing.Size(40, 16)
        Me.RdbPt10.TabIndex = 10
        Me.RdbPt10.Text = "10"
        '
        'RdbPt8
        '
        Me.RdbPt8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt8.Location = New System.Drawing.Point(256, 16)
        Me.RdbPt8.Name = "RdbPt8"
        Me.RdbPt8.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt8.TabIndex = 8
        Me.RdbPt8.Text = "8"
        '
        'RdbPt6
        '
        Me.RdbPt6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt6.Location = New System.Drawing.Point(160, 16)
        Me.RdbPt6.Name = "RdbPt6"
        Me.RdbPt6.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt6.TabIndex = 6
        Me.RdbPt6.Text = "6"
        '
        'RdbPt5
        '
        Me.RdbPt5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt5.Location = New System.Drawing.Point(112, 16)
        Me.RdbPt5.Name = "RdbPt5"
        Me.RdbPt5.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt5.TabIndex = 5
        Me.RdbPt5.Text = "5"
        '
        'RdbPt3
        '
        Me.RdbPt3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt3.Location = New System.Drawing.Point(16, 16)
        Me.RdbPt3.Name = "RdbPt3"
        Me.RdbPt3.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt3.TabIndex = 0
        Me.RdbPt3.Text = "3"
        '
        'RdbPt4
        '
        Me.RdbPt4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt4.Location = New System.Drawing.Point(64, 16)
        Me.RdbPt4.Name = "RdbPt4"
        Me.RdbPt4.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt4.TabIndex = 4
        Me.RdbPt4.Text = "4"
        '
        'RdbPt7
        '
        Me.RdbPt7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt7.Location = New System.Drawing.Point(208, 16)
        Me.RdbPt7.Name = "RdbPt7"
        Me.RdbPt7.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt7.TabIndex = 7
        Me.RdbPt7.Text = "7"
        '
        'RdbPt9
        '
        Me.RdbPt9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPt9.Location = New System.Drawing.Point(304, 16)
        Me.RdbPt9.Name = "RdbPt9"
        Me.RdbPt9.Size = New System.Drawing.Size(32, 16)
        Me.RdbPt9.TabIndex = 9
        Me.RdbPt9.Text = "9"
        '
        'RdbPtUser
        '
        Me.RdbPtUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPtUser.Location = New System.Drawing.Point(408, 16)
        Me.RdbPtUser.Name = "RdbPtUser"
        Me.RdbPtUser.Size = New System.Drawing.Size(96, 16)
        Me.RdbPtUser.TabIndex = 11
        Me.RdbPtUser.Text = "User defined:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtLevelUser)
        Me.GroupBox2.Controls.Add(Me.RdbLev10)
        Me.GroupBox2.Controls.Add(Me.RdbLev8)
        Me.GroupBox2.Controls.Add(Me.RdbLev6)
        Me.GroupBox2.Controls.Add(Me.RdbLev5)
        Me.GroupBox2.Controls.Add(Me.RdbLev3)
        Me.GroupBox2.Controls.Add(Me.RdbLev4)
        Me.GroupBox2.Controls.Add(Me.RdbLev7)
        Me.GroupBox2.Controls.Add(Me.RdbLev9)
        Me.GroupBox2.Controls.Add(Me.RdbLevUser)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(712, 40)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Number of levels on diagram:"
        '
        'txtLevelUser
        '
        Me.txtLevelUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLevelUser.Enabled = False
        Me.txtLevelUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevelUser.Location = New System.Drawing.Point(510, 12)
        Me.txtLevelUser.Name = "txtLevelUser"
        Me.txtLevelUser.Size = New System.Drawing.Size(192, 20)
        Me.txtLevelUser.TabIndex = 12
        Me.txtLevelUser.Text = ""
        Me.txtLevelUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RdbLev10
        '
        Me.RdbLev10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev10.Location = New System.Drawing.Point(352, 16)
        Me.RdbLev10.Name = "RdbLev10"
        Me.RdbLev10.Size = New System.Drawing.Size(40, 16)
        Me.RdbLev10.TabIndex = 10
        Me.RdbLev10.Text = "9"
        '
        'RdbLev8
        '
        Me.RdbLev8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev8.Location = New System.Drawing.Point(256, 16)
        Me.RdbLev8.Name = "RdbLev8"
        Me.RdbLev8.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev8.TabIndex = 8
        Me.RdbLev8.Text = "7"
        '
        'RdbLev6
        '
        Me.RdbLev6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev6.Location = New System.Drawing.Point(160, 16)
        Me.RdbLev6.Name = "RdbLev6"
        Me.RdbLev6.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev6.TabIndex = 6
        Me.RdbLev6.Text = "5"
        '
        'RdbLev5
        '
        Me.RdbLev5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev5.Location = New System.Drawing.Point(112, 16)
        Me.RdbLev5.Name = "RdbLev5"
        Me.RdbLev5.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev5.TabIndex = 5
        Me.RdbLev5.Text = "4"
        '
        'RdbLev3
        '
        Me.RdbLev3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev3.Location = New System.Drawing.Point(16, 16)
        Me.RdbLev3.Name = "RdbLev3"
        Me.RdbLev3.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev3.TabIndex = 0
        Me.RdbLev3.Text = "2"
        '
        'RdbLev4
        '
        Me.RdbLev4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev4.Location = New System.Drawing.Point(64, 16)
        Me.RdbLev4.Name = "RdbLev4"
        Me.RdbLev4.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev4.TabIndex = 4
        Me.RdbLev4.Text = "3"
        '
        'RdbLev7
        '
        Me.RdbLev7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev7.Location = New System.Drawing.Point(208, 16)
        Me.RdbLev7.Name = "RdbLev7"
        Me.RdbLev7.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev7.TabIndex = 7
        Me.RdbLev7.Text = "6"
        '
        'RdbLev9
        '
        Me.RdbLev9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLev9.Location = New System.Drawing.Point(304, 16)
        Me.RdbLev9.Name = "RdbLev9"
        Me.RdbLev9.Size = New System.Drawing.Size(32, 16)
        Me.RdbLev9.TabIndex = 9
        Me.RdbLev9.Text = "8"
        '
        'RdbLevUser
        '
        Me.RdbLevUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLevUser.Location = New System.Drawing.Point(408, 16)
        Me.RdbLevUser.Name = "RdbLevUser"
        Me.RdbLevUser.Size = New System.Drawing.Size(96, 16)
        Me.RdbLevUser.TabIndex = 11
        Me.RdbLevUser.Text = "User defined:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Desktop
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.PanNorth
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(728, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.CaptionFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.CaptionText = "Solution criteria ratings (Double click on headers to change the titles)"
        Me.DataGrid1.CausesValidation = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderBackColor = System.Drawing.Color.PaleGoldenrod
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 176)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ParentRowsVisible = False
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.Size = New System.Drawing.Size(712, 168)
        Me.DataGrid1.TabIndex = 13
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.BtnImage)
        Me.Panel3.Controls.Add(Me.BtnClip)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Location = New System.Drawing.Point(616, -82)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(112, 112)
        Me.Panel3.TabIndex = 0
        '
        'BtnImage
        '
        Me.BtnImage.Location = New System.Drawing.Point(8, 48)
        Me.BtnImage.Name = "BtnImage"
        Me.BtnImage.Size = New System.Drawing.Size(96, 24)
        Me.BtnImage.TabIndex = 2
        Me.BtnImage.Text = "Save Image"
        '
        'BtnClip
        '
        Me.BtnClip.Location = New System.Drawing.Point(8, 16)
        Me.BtnClip.Name = "BtnClip"
        Me.BtnClip.Size = New System.Drawing.Size(96, 24)
        Me.BtnClip.TabIndex = 1
        Me.BtnClip.Text = "Copy"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Desktop
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 80)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(112, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(728, 670)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(736, 736)
        Me.MinimumSize = New System.Drawing.Size(736, 704)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EcoConcept Chart Creator"
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
