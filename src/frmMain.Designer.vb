<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.grpServer = New System.Windows.Forms.GroupBox()
        Me.cbbxUser = New System.Windows.Forms.ComboBox()
        Me.cbbxAddress = New System.Windows.Forms.ComboBox()
        Me.btnLoadDB = New System.Windows.Forms.Button()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblAdrress = New System.Windows.Forms.Label()
        Me.lstDB = New System.Windows.Forms.ListBox()
        Me.lstTables = New System.Windows.Forms.ListBox()
        Me.lblTables = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlDB = New System.Windows.Forms.Panel()
        Me.lblDB = New System.Windows.Forms.Label()
        Me.pnlTables = New System.Windows.Forms.Panel()
        Me.spliter = New System.Windows.Forms.SplitContainer()
        Me.pbarLoad = New System.Windows.Forms.ProgressBar()
        Me.cbbxManual = New System.Windows.Forms.ComboBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnManual = New System.Windows.Forms.Button()
        Me.lblManual = New System.Windows.Forms.Label()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.tblMain = New System.Windows.Forms.DataGridView()
        Me.grpServer.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlDB.SuspendLayout()
        Me.pnlTables.SuspendLayout()
        CType(Me.spliter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spliter.Panel1.SuspendLayout()
        Me.spliter.Panel2.SuspendLayout()
        Me.spliter.SuspendLayout()
        CType(Me.tblMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpServer
        '
        Me.grpServer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.grpServer.Controls.Add(Me.cbbxUser)
        Me.grpServer.Controls.Add(Me.cbbxAddress)
        Me.grpServer.Controls.Add(Me.btnLoadDB)
        Me.grpServer.Controls.Add(Me.txtPass)
        Me.grpServer.Controls.Add(Me.lblPass)
        Me.grpServer.Controls.Add(Me.lblUser)
        Me.grpServer.Controls.Add(Me.lblAdrress)
        Me.grpServer.Location = New System.Drawing.Point(485, 10)
        Me.grpServer.Margin = New System.Windows.Forms.Padding(0)
        Me.grpServer.Name = "grpServer"
        Me.grpServer.Size = New System.Drawing.Size(287, 134)
        Me.grpServer.TabIndex = 0
        Me.grpServer.TabStop = False
        Me.grpServer.Text = "פרטי ההתחברות לשרת"
        '
        'cbbxUser
        '
        Me.cbbxUser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbbxUser.FormattingEnabled = True
        Me.cbbxUser.Location = New System.Drawing.Point(6, 49)
        Me.cbbxUser.Name = "cbbxUser"
        Me.cbbxUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbbxUser.Size = New System.Drawing.Size(180, 22)
        Me.cbbxUser.TabIndex = 3
        Me.cbbxUser.Tag = "שם משתמש"
        '
        'cbbxAddress
        '
        Me.cbbxAddress.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbbxAddress.FormattingEnabled = True
        Me.cbbxAddress.Location = New System.Drawing.Point(6, 21)
        Me.cbbxAddress.Name = "cbbxAddress"
        Me.cbbxAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbbxAddress.Size = New System.Drawing.Size(180, 22)
        Me.cbbxAddress.TabIndex = 1
        Me.cbbxAddress.Tag = "כתובת השרת"
        '
        'btnLoadDB
        '
        Me.btnLoadDB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadDB.Location = New System.Drawing.Point(6, 105)
        Me.btnLoadDB.Name = "btnLoadDB"
        Me.btnLoadDB.Size = New System.Drawing.Size(275, 23)
        Me.btnLoadDB.TabIndex = 6
        Me.btnLoadDB.Text = "טעינת רשימת מסדי הנתונים"
        Me.btnLoadDB.UseVisualStyleBackColor = True
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(6, 77)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPass.Size = New System.Drawing.Size(180, 22)
        Me.txtPass.TabIndex = 5
        Me.txtPass.Tag = "סיסמה"
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(233, 80)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(48, 14)
        Me.lblPass.TabIndex = 4
        Me.lblPass.Text = "סיסמה:"
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Location = New System.Drawing.Point(202, 52)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(79, 14)
        Me.lblUser.TabIndex = 2
        Me.lblUser.Text = "שם משתמש:"
        '
        'lblAdrress
        '
        Me.lblAdrress.AutoSize = True
        Me.lblAdrress.Location = New System.Drawing.Point(192, 24)
        Me.lblAdrress.Name = "lblAdrress"
        Me.lblAdrress.Size = New System.Drawing.Size(89, 14)
        Me.lblAdrress.TabIndex = 0
        Me.lblAdrress.Text = "כתובת השרת:"
        '
        'lstDB
        '
        Me.lstDB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDB.FormattingEnabled = True
        Me.lstDB.HorizontalScrollbar = True
        Me.lstDB.ItemHeight = 14
        Me.lstDB.Location = New System.Drawing.Point(0, 32)
        Me.lstDB.Name = "lstDB"
        Me.lstDB.Size = New System.Drawing.Size(230, 102)
        Me.lstDB.TabIndex = 0
        '
        'lstTables
        '
        Me.lstTables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTables.FormattingEnabled = True
        Me.lstTables.HorizontalScrollbar = True
        Me.lstTables.ItemHeight = 14
        Me.lstTables.Location = New System.Drawing.Point(0, 32)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(230, 102)
        Me.lstTables.TabIndex = 0
        '
        'lblTables
        '
        Me.lblTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTables.Location = New System.Drawing.Point(0, 3)
        Me.lblTables.Name = "lblTables"
        Me.lblTables.Size = New System.Drawing.Size(230, 23)
        Me.lblTables.TabIndex = 5
        Me.lblTables.Text = "לחיצה כפולה לבחירת טבלה מהרשימה"
        Me.lblTables.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlTop.ColumnCount = 7
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 287.0!))
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.pnlTop.Controls.Add(Me.grpServer, 1, 0)
        Me.pnlTop.Controls.Add(Me.pnlDB, 3, 0)
        Me.pnlTop.Controls.Add(Me.pnlTables, 5, 0)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.pnlTop.RowCount = 1
        Me.pnlTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlTop.Size = New System.Drawing.Size(784, 146)
        Me.pnlTop.TabIndex = 12
        '
        'pnlDB
        '
        Me.pnlDB.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlDB.Controls.Add(Me.lblDB)
        Me.pnlDB.Controls.Add(Me.lstDB)
        Me.pnlDB.Location = New System.Drawing.Point(249, 9)
        Me.pnlDB.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlDB.Name = "pnlDB"
        Me.pnlDB.Size = New System.Drawing.Size(230, 137)
        Me.pnlDB.TabIndex = 1
        '
        'lblDB
        '
        Me.lblDB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDB.Location = New System.Drawing.Point(0, 3)
        Me.lblDB.Name = "lblDB"
        Me.lblDB.Size = New System.Drawing.Size(230, 23)
        Me.lblDB.TabIndex = 6
        Me.lblDB.Text = "לחיצה כפולה לבחירת מסד מהרשימה"
        Me.lblDB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTables
        '
        Me.pnlTables.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlTables.Controls.Add(Me.lblTables)
        Me.pnlTables.Controls.Add(Me.lstTables)
        Me.pnlTables.Location = New System.Drawing.Point(13, 9)
        Me.pnlTables.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTables.Name = "pnlTables"
        Me.pnlTables.Size = New System.Drawing.Size(230, 137)
        Me.pnlTables.TabIndex = 2
        '
        'spliter
        '
        Me.spliter.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.spliter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spliter.Location = New System.Drawing.Point(0, 0)
        Me.spliter.Margin = New System.Windows.Forms.Padding(0)
        Me.spliter.Name = "spliter"
        Me.spliter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spliter.Panel1
        '
        Me.spliter.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.spliter.Panel1.Controls.Add(Me.pnlTop)
        Me.spliter.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spliter.Panel1MinSize = 146
        '
        'spliter.Panel2
        '
        Me.spliter.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.spliter.Panel2.Controls.Add(Me.pbarLoad)
        Me.spliter.Panel2.Controls.Add(Me.cbbxManual)
        Me.spliter.Panel2.Controls.Add(Me.btnUpdate)
        Me.spliter.Panel2.Controls.Add(Me.btnManual)
        Me.spliter.Panel2.Controls.Add(Me.lblManual)
        Me.spliter.Panel2.Controls.Add(Me.lblSum)
        Me.spliter.Panel2.Controls.Add(Me.tblMain)
        Me.spliter.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spliter.Panel2MinSize = 200
        Me.spliter.Size = New System.Drawing.Size(784, 561)
        Me.spliter.SplitterDistance = 146
        Me.spliter.TabIndex = 3
        '
        'pbarLoad
        '
        Me.pbarLoad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbarLoad.Location = New System.Drawing.Point(148, 385)
        Me.pbarLoad.MarqueeAnimationSpeed = 20
        Me.pbarLoad.Name = "pbarLoad"
        Me.pbarLoad.Size = New System.Drawing.Size(469, 23)
        Me.pbarLoad.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbarLoad.TabIndex = 16
        Me.pbarLoad.Visible = False
        '
        'cbbxManual
        '
        Me.cbbxManual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbxManual.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbbxManual.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbxManual.FormattingEnabled = True
        Me.cbbxManual.Location = New System.Drawing.Point(148, 5)
        Me.cbbxManual.Name = "cbbxManual"
        Me.cbbxManual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbbxManual.Size = New System.Drawing.Size(523, 22)
        Me.cbbxManual.TabIndex = 4
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(12, 385)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(130, 23)
        Me.btnUpdate.TabIndex = 7
        Me.btnUpdate.Text = "עדכן נתונים בשרת"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnManual
        '
        Me.btnManual.Location = New System.Drawing.Point(12, 4)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(130, 23)
        Me.btnManual.TabIndex = 5
        Me.btnManual.Text = "בצע שאילתא"
        Me.btnManual.UseVisualStyleBackColor = True
        '
        'lblManual
        '
        Me.lblManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblManual.AutoSize = True
        Me.lblManual.Location = New System.Drawing.Point(682, 8)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.Size = New System.Drawing.Size(90, 14)
        Me.lblManual.TabIndex = 14
        Me.lblManual.Text = "שאילתא ידנית:"
        '
        'lblSum
        '
        Me.lblSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSum.Location = New System.Drawing.Point(148, 389)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.Size = New System.Drawing.Size(624, 14)
        Me.lblSum.TabIndex = 13
        Me.lblSum.Text = "סה""כ: 0 שורות, 0 עמודות"
        Me.lblSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tblMain
        '
        Me.tblMain.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tblMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tblMain.Location = New System.Drawing.Point(12, 33)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.Size = New System.Drawing.Size(760, 346)
        Me.tblMain.TabIndex = 6
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.spliter)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.Text = "גישה למסדי MySQL"
        Me.grpServer.ResumeLayout(False)
        Me.grpServer.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlDB.ResumeLayout(False)
        Me.pnlTables.ResumeLayout(False)
        Me.spliter.Panel1.ResumeLayout(False)
        Me.spliter.Panel2.ResumeLayout(False)
        Me.spliter.Panel2.PerformLayout()
        CType(Me.spliter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spliter.ResumeLayout(False)
        CType(Me.tblMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpServer As GroupBox
    Friend WithEvents lblAdrress As Label
    Friend WithEvents txtPass As TextBox
    Friend WithEvents lblPass As Label
    Friend WithEvents lblUser As Label
    Friend WithEvents lstDB As ListBox
    Friend WithEvents btnLoadDB As Button
    Friend WithEvents lstTables As ListBox
    Friend WithEvents lblTables As Label
    Friend WithEvents pnlTop As TableLayoutPanel
    Friend WithEvents pnlTables As Panel
    Friend WithEvents pnlDB As Panel
    Friend WithEvents spliter As SplitContainer
    Friend WithEvents btnUpdate As Button
    Friend WithEvents btnManual As Button
    Friend WithEvents lblManual As Label
    Friend WithEvents lblSum As Label
    Friend WithEvents tblMain As DataGridView
    Friend WithEvents lblDB As Label
    Friend WithEvents cbbxManual As ComboBox
    Friend WithEvents cbbxAddress As ComboBox
    Friend WithEvents cbbxUser As ComboBox
    Friend WithEvents pbarLoad As ProgressBar
End Class
