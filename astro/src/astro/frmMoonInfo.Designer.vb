Namespace astro
Partial Class frmMoon
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImgPhase_6 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_5 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabMoon2 As System.Windows.Forms.TabPage
    Friend WithEvents FrameSun As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents cmdCals As System.Windows.Forms.Button
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_set As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_rise As System.Windows.Forms.TextBox
    Friend WithEvents fgrdNewMoon As System.Windows.Forms.DataGridView
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents fGrdFullMoon As System.Windows.Forms.DataGridView
    Friend WithEvents altAzGraph As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
