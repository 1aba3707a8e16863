' Stand-in for XPanderControl.XPanderList, an outside collapsible-panel list that no package
' registry serves. The program uses it as a plain scrolling container for its buttons.
Namespace XPanderControl
    Friend Class XPanderList
        Inherits Panel
    End Class
End Namespace
