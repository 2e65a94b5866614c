Partial Class frmStilos
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbRotation As System.Windows.Forms.TrackBar
    Friend WithEvents cbCaracter As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontes As System.Windows.Forms.ComboBox
    Friend WithEvents nudSizePoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBoxcolorpoint As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Buttondownstylepoint As System.Windows.Forms.Button
    Friend WithEvents Buttonstylepoint As System.Windows.Forms.Button
    Friend WithEvents PictureBoxoutlinecolorpoint As System.Windows.Forms.PictureBox
    Friend WithEvents lbBarra As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PanelSampleFill As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxSampleFill As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gbPoint As System.Windows.Forms.GroupBox
    Friend WithEvents gbLine As System.Windows.Forms.GroupBox
End Class
