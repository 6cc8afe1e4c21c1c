<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoteMaint
    Inherits Telerik.WinControls.UI.RadForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbDetail = New Telerik.WinControls.UI.RadTextBox
        Me.lbPriority = New Telerik.WinControls.UI.RadLabel
        Me.cbPriority = New System.Windows.Forms.ComboBox
        Me.btnOK = New Telerik.WinControls.UI.RadButton
        Me.btnCancel = New Telerik.WinControls.UI.RadButton
        CType(Me.tbDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDetail
        '
        Me.tbDetail.AcceptsReturn = True
        Me.tbDetail.Location = New System.Drawing.Point(12, 12)
        Me.tbDetail.Multiline = True
        Me.tbDetail.Name = "tbDetail"
        Me.tbDetail.Size = New System.Drawing.Size(360, 120)
        Me.tbDetail.TabIndex = 0
        '
        'lbPriority
        '
        Me.lbPriority.Location = New System.Drawing.Point(12, 143)
        Me.lbPriority.Name = "lbPriority"
        Me.lbPriority.Size = New System.Drawing.Size(50, 17)
        Me.lbPriority.TabIndex = 1
        Me.lbPriority.Text = "Priority"
        '
        'cbPriority
        '
        Me.cbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPriority.Location = New System.Drawing.Point(68, 140)
        Me.cbPriority.Name = "cbPriority"
        Me.cbPriority.Size = New System.Drawing.Size(120, 21)
        Me.cbPriority.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(216, 139)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(297, 139)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'frmNoteMaint
        '
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 172)
        Me.Controls.Add(Me.tbDetail)
        Me.Controls.Add(Me.lbPriority)
        Me.Controls.Add(Me.cbPriority)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNoteMaint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Note"
        CType(Me.tbDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbPriority, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbDetail As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lbPriority As Telerik.WinControls.UI.RadLabel
    Friend WithEvents cbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnCancel As Telerik.WinControls.UI.RadButton
End Class
