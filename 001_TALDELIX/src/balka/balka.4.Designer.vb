Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    Public WithEvents _m_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_15 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _m_17 As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents fnhn As System.Windows.Forms.ToolStripSeparator
    Public WithEvents kur As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _hthy_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _hthy_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _hthy_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnbe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents usv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tgr As System.Windows.Forms.ToolStripSeparator
    Public WithEvents rtee As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rhyh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ere As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fd As System.Windows.Forms.ToolStripSeparator
    Public WithEvents dfr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents efr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnvrprt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mn_progib_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mn_progib_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ytyj As System.Windows.Forms.ToolStripSeparator
    Public WithEvents hrthdcd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents gfbfn As System.Windows.Forms.ToolStripSeparator
    Public WithEvents nnn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents iweiu As System.Windows.Forms.ToolStripSeparator
    Public WithEvents xxx0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xxx1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xxx2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents yjyhj As System.Windows.Forms.ToolStripSeparator
    Public WithEvents bzda As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents thwrth As System.Windows.Forms.ToolStripSeparator
    Public WithEvents vnecent_sluch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents frgr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents gs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shp1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fgdgr As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ksst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents krst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dgh As System.Windows.Forms.ToolStripSeparator
    Public WithEvents hkdj As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents t319 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents hkdjs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fgrtt As System.Windows.Forms.ToolStripSeparator
    Public WithEvents errtg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ergr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents kjjhgb As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ktre As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents jhggyugu As System.Windows.Forms.ToolStripSeparator
    Public WithEvents arz As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rfergtrg As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pra As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rger As System.Windows.Forms.ToolStripSeparator
    Public WithEvents qqq As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents www As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents gdfgh As System.Windows.Forms.ToolStripSeparator
    Public WithEvents eee As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents jdhue As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents kdm As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
