' Stand-in for WC_PrintTemplate, an outside print-template designer that no package registry
' serves. The main window hosts its form as a tab; the designer itself is not rebuilt, so the page
' is empty.
Namespace WC_PrintTemplate
    Friend Class 打印模板
        Inherits Form
    End Class
End Namespace
