Namespace TagPrinting2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyComboBox6 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox5 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox4 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox3 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox2 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox9 As SelectionControls.SearchComboBox
    Friend WithEvents TreeViewComboBox1 As TreeEditor.TreeEditorPanel
    Friend WithEvents MyTextBox16 As InputControls.CustomTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox15 As InputControls.CustomTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox14 As InputControls.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox13 As InputControls.CustomTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents PngButton1 As App.Ui4.ImageButton
    Friend WithEvents MyComboBox1 As SelectionControls.SearchComboBox
End Class
End Namespace
