<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_readMe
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
        Me.tb_readMe = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'tb_readMe
        '
        Me.tb_readMe.Location = New System.Drawing.Point(6, 6)
        Me.tb_readMe.Multiline = True
        Me.tb_readMe.Name = "tb_readMe"
        Me.tb_readMe.ReadOnly = True
        Me.tb_readMe.Size = New System.Drawing.Size(439, 200)
        Me.tb_readMe.TabIndex = 0
        Me.tb_readMe.Text = "1. Click Input Folder and pick the folder that holds your files. Every file whose name ends in "".doc"" (lowercase) is listed." & vbCrLf & vbCrLf & _
            "2. Click Output Folder and pick a different folder." & vbCrLf & vbCrLf & _
            "3. Click Convert. Word converts each file to .docx under the same name in the output folder." & vbCrLf & vbCrLf & _
            "The program blocks while it converts, and closes when it is done."
        '
        'frm_readMe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 212)
        Me.Controls.Add(Me.tb_readMe)
        Me.Name = "frm_readMe"
        Me.Text = "README"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tb_readMe As System.Windows.Forms.TextBox

End Class
