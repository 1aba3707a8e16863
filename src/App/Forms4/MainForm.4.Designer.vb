Namespace App.Forms4
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 采购退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退货记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前台销售ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 交班管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存调整ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存盘存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
