<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_MainDoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_MainDoc))
        Me.lbl_warn = New System.Windows.Forms.Label()
        Me.lb_files = New System.Windows.Forms.ListBox()
        Me.bt_readMe = New System.Windows.Forms.Button()
        Me.lbl_about = New System.Windows.Forms.Label()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Convert = New System.Windows.Forms.Button()
        Me.tb_folderOut = New System.Windows.Forms.TextBox()
        Me.bt_Out = New System.Windows.Forms.Button()
        Me.tb_folderIn = New System.Windows.Forms.TextBox()
        Me.bt_In = New System.Windows.Forms.Button()
        Me.pbar_1 = New System.Windows.Forms.ProgressBar()
        Me.bworkwer = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'lbl_warn
        '
        Me.lbl_warn.AutoSize = True
        Me.lbl_warn.Location = New System.Drawing.Point(149, 77)
        Me.lbl_warn.Name = "lbl_warn"
        Me.lbl_warn.Size = New System.Drawing.Size(0, 13)
        Me.lbl_warn.TabIndex = 23
        '
        'lb_files
        '
        Me.lb_files.FormattingEnabled = True
        Me.lb_files.Location = New System.Drawing.Point(6, 159)
        Me.lb_files.Name = "lb_files"
        Me.lb_files.Size = New System.Drawing.Size(440, 212)
        Me.lb_files.TabIndex = 22
        '
        'bt_readMe
        '
        Me.bt_readMe.Location = New System.Drawing.Point(268, 122)
        Me.bt_readMe.Name = "bt_readMe"
        Me.bt_readMe.Size = New System.Drawing.Size(86, 23)
        Me.bt_readMe.TabIndex = 21
        Me.bt_readMe.Text = "README"
        Me.bt_readMe.UseVisualStyleBackColor = True
        '
        'lbl_about
        '
        Me.lbl_about.AutoSize = True
        Me.lbl_about.Location = New System.Drawing.Point(6, 132)
        Me.lbl_about.Name = "lbl_about"
        Me.lbl_about.Size = New System.Drawing.Size(256, 13)
        Me.lbl_about.TabIndex = 20
        Me.lbl_about.Text = "Sample Author 2014 - author@mail.example"
        '
        'bt_Close
        '
        Me.bt_Close.Location = New System.Drawing.Point(360, 122)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(86, 23)
        Me.bt_Close.TabIndex = 19
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Convert
        '
        Me.bt_Convert.Location = New System.Drawing.Point(6, 93)
        Me.bt_Convert.Name = "bt_Convert"
        Me.bt_Convert.Size = New System.Drawing.Size(137, 23)
        Me.bt_Convert.TabIndex = 18
        Me.bt_Convert.Text = "Convert"
        Me.bt_Convert.UseVisualStyleBackColor = True
        '
        'tb_folderOut
        '
        Me.tb_folderOut.Location = New System.Drawing.Point(149, 50)
        Me.tb_folderOut.Name = "tb_folderOut"
        Me.tb_folderOut.ReadOnly = True
        Me.tb_folderOut.Size = New System.Drawing.Size(297, 20)
        Me.tb_folderOut.TabIndex = 17
        '
        'bt_Out
        '
        Me.bt_Out.Location = New System.Drawing.Point(6, 48)
        Me.bt_Out.Name = "bt_Out"
        Me.bt_Out.Size = New System.Drawing.Size(137, 23)
        Me.bt_Out.TabIndex = 16
        Me.bt_Out.Text = "Output Folder"
        Me.bt_Out.UseVisualStyleBackColor = True
        '
        'tb_folderIn
        '
        Me.tb_folderIn.Location = New System.Drawing.Point(149, 12)
        Me.tb_folderIn.Name = "tb_folderIn"
        Me.tb_folderIn.ReadOnly = True
        Me.tb_folderIn.Size = New System.Drawing.Size(297, 20)
        Me.tb_folderIn.TabIndex = 15
        '
        'bt_In
        '
        Me.bt_In.Location = New System.Drawing.Point(6, 10)
        Me.bt_In.Name = "bt_In"
        Me.bt_In.Size = New System.Drawing.Size(137, 23)
        Me.bt_In.TabIndex = 14
        Me.bt_In.Text = "Input Folder"
        Me.bt_In.UseVisualStyleBackColor = True
        '
        'pbar_1
        '
        Me.pbar_1.Location = New System.Drawing.Point(149, 93)
        Me.pbar_1.Name = "pbar_1"
        Me.pbar_1.Size = New System.Drawing.Size(297, 23)
        Me.pbar_1.TabIndex = 13
        '
        'bworkwer
        '
        Me.bworkwer.WorkerReportsProgress = True
        '
        'frm_MainDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 378)
        Me.Controls.Add(Me.lbl_warn)
        Me.Controls.Add(Me.lb_files)
        Me.Controls.Add(Me.bt_readMe)
        Me.Controls.Add(Me.lbl_about)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.bt_Convert)
        Me.Controls.Add(Me.tb_folderOut)
        Me.Controls.Add(Me.bt_Out)
        Me.Controls.Add(Me.tb_folderIn)
        Me.Controls.Add(Me.bt_In)
        Me.Controls.Add(Me.pbar_1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_MainDoc"
        Me.Text = "DOC to DOCX"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_warn As System.Windows.Forms.Label
    Friend WithEvents lb_files As System.Windows.Forms.ListBox
    Friend WithEvents bt_readMe As System.Windows.Forms.Button
    Friend WithEvents lbl_about As System.Windows.Forms.Label
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Convert As System.Windows.Forms.Button
    Friend WithEvents tb_folderOut As System.Windows.Forms.TextBox
    Friend WithEvents bt_Out As System.Windows.Forms.Button
    Friend WithEvents tb_folderIn As System.Windows.Forms.TextBox
    Friend WithEvents bt_In As System.Windows.Forms.Button
    Friend WithEvents pbar_1 As System.Windows.Forms.ProgressBar
    Friend WithEvents bworkwer As System.ComponentModel.BackgroundWorker

End Class
