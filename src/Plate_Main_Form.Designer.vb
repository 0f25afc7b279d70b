Namespace telneria
Partial Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox_Info As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_wangshuai As System.Windows.Forms.TextBox
    Friend WithEvents Label_sex As System.Windows.Forms.Label
    Friend WithEvents PictureBox_SelectedDayun As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedLiunian As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_taiyuan As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SelectedMinggong As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedTaiyuan As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Flow As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SelectedLiushi As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedLiuri As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedLiuyue As System.Windows.Forms.PictureBox
    Friend WithEvents Button_showLiunian As System.Windows.Forms.Button
    Friend WithEvents Label_Remark_Dayun As System.Windows.Forms.Label
    Friend WithEvents Label_Remark_Liunian As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Liunian As System.Windows.Forms.ComboBox
    Friend WithEvents Label_selLiunian As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Yun As System.Windows.Forms.ComboBox
    Friend WithEvents Label_selDayun As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Liushi As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Liuri As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Liuyue As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_selDY0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_showRemark As System.Windows.Forms.Label
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Button_showTaiyuan As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_MainPlate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Stars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FlowYear As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
