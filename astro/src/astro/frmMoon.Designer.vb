Namespace astro
Partial Class frmMoon
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtLabel_22 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_21 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_20 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_19 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_18 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_17 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_16 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_15 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_14 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_13 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_12 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_11 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_10 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_0 As System.Windows.Forms.TextBox
    Friend WithEvents ImgPhase_0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_30 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_29 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_28 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_27 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_26 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_25 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_24 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_23 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_22 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_21 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_20 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_19 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_18 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_17 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_16 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_15 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_14 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_13 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_12 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_11 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_10 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_9 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_8 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgPhase_7 As System.Windows.Forms.PictureBox
End Class
End Namespace
