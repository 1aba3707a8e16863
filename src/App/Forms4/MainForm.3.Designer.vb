Namespace App.Forms4
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 更新升级ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BsImgButton4 As Buttons.ImageButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 数据库维护ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印模板ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进货管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进货统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VIP管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 基础信息维护ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本店信息维护ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品信息维护ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 采购进货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进货记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
