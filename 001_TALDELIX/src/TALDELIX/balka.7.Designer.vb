Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    Public WithEvents ktre1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fdg As System.Windows.Forms.ToolStripSeparator
	Public WithEvents podh1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents podh2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents dfg As System.Windows.Forms.ToolStripSeparator
	Public WithEvents yth As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents bgh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents eii As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Dhytj As System.Windows.Forms.ToolStripSeparator
    Public WithEvents rgh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents rsh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents poper As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mksewji1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mksewji As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents hfghfd As System.Windows.Forms.ToolStripSeparator
	Public WithEvents kprklkf1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents kprklkf_ As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _kprklkf_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _kprklkf_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _kprklkf_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mntre As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents erfref As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fdwef As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents edwed As System.Windows.Forms.ToolStripSeparator
	Public WithEvents f120 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents f150 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents f200 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents f250 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents f300 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents f400 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents f500 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fzad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents jyjyt As System.Windows.Forms.ToolStripSeparator
	Public WithEvents fzad1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mn_progib1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _rt1_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _rt1_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _rt1_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _rt1_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _rt1_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents rtyjju As System.Windows.Forms.ToolStripSeparator
	Public WithEvents fot75 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fot50 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fot40 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dsf As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuplt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuspravka_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuspravka_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuspravka2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuspravka3_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuspravka3_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuspravka4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuspravka1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents kl As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region
End Class
End Namespace
