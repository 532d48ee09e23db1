Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_intro_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_info2_Instal As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_manualInstInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_cad7_twoCAD As System.Windows.Forms.Label
    Friend WithEvents cb_cad7_twoCAD As System.Windows.Forms.CheckBox
End Class
