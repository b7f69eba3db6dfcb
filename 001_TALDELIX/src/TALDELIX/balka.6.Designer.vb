Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Public WithEvents _mn_progib_1 As ToolStripMenuItem
    Public WithEvents ytyj As ToolStripSeparator
    Public WithEvents hrthdcd As ToolStripMenuItem
    Public WithEvents gfbfn As ToolStripSeparator
    Public WithEvents nnn As ToolStripMenuItem
    Public WithEvents iweiu As ToolStripSeparator
    Public WithEvents xxx0 As ToolStripMenuItem
    Public WithEvents xxx1 As ToolStripMenuItem
    Public WithEvents xxx2 As ToolStripMenuItem
    Public WithEvents yjyhj As ToolStripSeparator
    Public WithEvents bzda As ToolStripMenuItem
    Public WithEvents thwrth As ToolStripSeparator
    Public WithEvents vnecent_sluch As ToolStripMenuItem
    Public WithEvents frgr As ToolStripMenuItem
    Public WithEvents gs As ToolStripMenuItem
    Public WithEvents shp1 As ToolStripMenuItem
    Public WithEvents shp As ToolStripMenuItem
    Public WithEvents fgdgr As ToolStripSeparator
    Public WithEvents ksst As ToolStripMenuItem
    Public WithEvents krst As ToolStripMenuItem
    Public WithEvents dgh As ToolStripSeparator
    Public WithEvents hkdj As ToolStripMenuItem
    Public WithEvents t319 As ToolStripMenuItem
    Public WithEvents hkdjs As ToolStripMenuItem
    Public WithEvents fgrtt As ToolStripSeparator
    Public WithEvents errtg As ToolStripMenuItem
    Public WithEvents ergr As ToolStripMenuItem
    Public WithEvents kjjhgb As ToolStripSeparator
    Public WithEvents ktre As ToolStripMenuItem
    Public WithEvents jhggyugu As ToolStripSeparator
    Public WithEvents arz As ToolStripMenuItem
    Public WithEvents rfergtrg As ToolStripSeparator
    Public WithEvents pra As ToolStripMenuItem
    Public WithEvents rger As ToolStripSeparator
    Public WithEvents qqq As ToolStripMenuItem
    Public WithEvents www As ToolStripMenuItem
    Public WithEvents gdfgh As ToolStripSeparator
    Public WithEvents eee As ToolStripMenuItem
    Public WithEvents jdhue As ToolStripMenuItem
    Public WithEvents kdm As ToolStripMenuItem
    Public WithEvents hdurr As ToolStripMenuItem
    Public WithEvents hdurr1 As ToolStripMenuItem
    Public WithEvents Rtgw As ToolStripSeparator
    Public WithEvents rszo As ToolStripMenuItem
    Public WithEvents dop As ToolStripMenuItem
    Public WithEvents shh As ToolStripMenuItem
    Public WithEvents jhy As ToolStripMenuItem
    Public WithEvents a6 As ToolStripMenuItem
    Public WithEvents a8 As ToolStripMenuItem
    Public WithEvents a10 As ToolStripMenuItem
    Public WithEvents a12 As ToolStripMenuItem
    Public WithEvents rhtit As ToolStripSeparator
    Public WithEvents kst3 As ToolStripMenuItem
    Public WithEvents kst4 As ToolStripMenuItem
    Public WithEvents yhjg As ToolStripSeparator
    Public WithEvents efrf1 As ToolStripMenuItem
    Public WithEvents efrf As ToolStripMenuItem
    Public WithEvents fgrttr As ToolStripSeparator
End Class
End Namespace
