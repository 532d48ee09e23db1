<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.btn_Close_infoFrm = New System.Windows.Forms.Button()
        Me.lbl_main_infoFrm = New System.Windows.Forms.Label()
        Me.lbl_info_infoFrm = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_Close_infoFrm
        '
        Me.btn_Close_infoFrm.BackColor = System.Drawing.Color.Transparent
        Me.btn_Close_infoFrm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close_infoFrm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btn_Close_infoFrm.Location = New System.Drawing.Point(368, 220)
        Me.btn_Close_infoFrm.Name = "btn_Close_infoFrm"
        Me.btn_Close_infoFrm.Size = New System.Drawing.Size(146, 30)
        Me.btn_Close_infoFrm.TabIndex = 17
        Me.btn_Close_infoFrm.Text = "I UNDERSTAND"
        Me.btn_Close_infoFrm.UseVisualStyleBackColor = False
        '
        'lbl_main_infoFrm
        '
        Me.lbl_main_infoFrm.AutoSize = True
        Me.lbl_main_infoFrm.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_main_infoFrm.ForeColor = System.Drawing.Color.Red
        Me.lbl_main_infoFrm.Location = New System.Drawing.Point(12, 9)
        Me.lbl_main_infoFrm.Name = "lbl_main_infoFrm"
        Me.lbl_main_infoFrm.Size = New System.Drawing.Size(232, 22)
        Me.lbl_main_infoFrm.TabIndex = 18
        Me.lbl_main_infoFrm.Text = "Błąd kopiowania plików."
        '
        'lbl_info_infoFrm
        '
        Me.lbl_info_infoFrm.AutoSize = True
        Me.lbl_info_infoFrm.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl_info_infoFrm.Location = New System.Drawing.Point(13, 69)
        Me.lbl_info_infoFrm.MaximumSize = New System.Drawing.Size(490, 145)
        Me.lbl_info_infoFrm.MinimumSize = New System.Drawing.Size(490, 145)
        Me.lbl_info_infoFrm.Name = "lbl_info_infoFrm"
        Me.lbl_info_infoFrm.Size = New System.Drawing.Size(490, 145)
        Me.lbl_info_infoFrm.TabIndex = 19
        Me.lbl_info_infoFrm.Text = "Przy próbie przenoszenia plików wystąpił problem z dostępem do folderu:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wpisać"
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btn_Close_infoFrm
        Me.ClientSize = New System.Drawing.Size(526, 262)
        Me.Controls.Add(Me.lbl_info_infoFrm)
        Me.Controls.Add(Me.lbl_main_infoFrm)
        Me.Controls.Add(Me.btn_Close_infoFrm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInfo"
        Me.Text = "MelroLia Informacja"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Close_infoFrm As System.Windows.Forms.Button
    Friend WithEvents lbl_main_infoFrm As System.Windows.Forms.Label
    Friend WithEvents lbl_info_infoFrm As System.Windows.Forms.Label

End Class
