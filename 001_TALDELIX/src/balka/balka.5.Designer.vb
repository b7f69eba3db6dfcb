Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    Friend WithEvents Rtgw As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents jhy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rhtit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents yhjg As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fgrttr As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fdg As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents podh1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents podh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dfg As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents eii As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Dhytj As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents hfghfd As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents kprklkf_ As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _kprklkf_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _kprklkf_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _kprklkf_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents erfref As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fdwef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents edwed As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents f120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents f150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents f200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents f250 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents f300 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents f400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents f500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fzad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents jyjyt As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fzad1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rt1_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rt1_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rt1_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rt1_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rt1_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtyjju As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuspravka_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuspravka_2 As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
