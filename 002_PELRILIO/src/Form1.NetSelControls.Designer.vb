Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdNetSel2Com3 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com3 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com3 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdNetSel2Com4 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com4 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com4 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdNetSel2Com5 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com5 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com5 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdNetSel2Com6 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com6 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com6 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdNetSel2Com7 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com7 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com7 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdNetSel2Com8 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com8 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com8 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com8 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel3Com2 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel2Com2 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel1Com2 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com2 As System.Windows.Forms.Label
    Friend WithEvents SendATMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReScanMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCLFMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
