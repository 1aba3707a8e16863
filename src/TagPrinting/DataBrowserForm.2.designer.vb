Namespace TagPrinting
Partial Class DataBrowserForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyTextBox16 As InputControls.CustomTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox15 As InputControls.CustomTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox14 As InputControls.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox13 As InputControls.CustomTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox12 As InputControls.CustomTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyComboBox1 As SelectionControls.SearchComboBox
    Friend WithEvents TreeViewComboBox1 As TreeEditor.TreeEditorPanel
    Friend WithEvents MyComboBox6 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox5 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox4 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox3 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox2 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox7 As SelectionControls.SearchComboBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents MyComboBox8 As SelectionControls.SearchComboBox
End Class
End Namespace
