Option Strict On
Option Explicit On

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0")> _
Friend NotInheritable Class LocalizedResources

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New
    End Sub

    Friend Shared Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringDecoder.ResolveString(513146884), GetType(LocalizedResources).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function

    Friend Shared Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    Friend Shared Sub SetCulture(ByVal culture As Global.System.Globalization.CultureInfo)
        resourceCulture = culture
    End Sub

    Friend Shared Function GetBitmapBfg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513146935), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513146912), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150929), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150914), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150957), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150873), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150858), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150907), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCl() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150884), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150805), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150790), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150839), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150825), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150819), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150741), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCs() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150735), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150721), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150779), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBfh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150764), resourceCulture)
    End Function

    Friend Shared Function GetStringBfi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150679), resourceCulture)
    End Function

    Friend Shared Function GetBitmapCv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150714), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150707), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150692), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150621), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapCz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150614), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150607), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150592), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150649), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150642), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150635), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150556), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150549), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150542), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150535), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150584), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150577), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDl() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150570), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150563), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150484), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150477), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150470), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150527), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDs() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150512), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150505), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150498), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150427), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150412), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150405), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapDy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513150462), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBfj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150455), resourceCulture)
    End Function

    Friend Shared Function GetStringBfk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150361), resourceCulture)
    End Function

    Friend Shared Function GetStringBfl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150396), resourceCulture)
    End Function

    Friend Shared Function GetStringBfm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150373), resourceCulture)
    End Function

    Friend Shared Function GetStringBfn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150282), resourceCulture)
    End Function

    Friend Shared Function GetStringBfo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150316), resourceCulture)
    End Function

    Friend Shared Function GetStringBfp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150228), resourceCulture)
    End Function

    Friend Shared Function GetStringBfq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150262), resourceCulture)
    End Function

    Friend Shared Function GetStringBfr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150173), resourceCulture)
    End Function

    Friend Shared Function GetStringBfs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150147), resourceCulture)
    End Function

    Friend Shared Function GetStringBft() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150182), resourceCulture)
    End Function

    Friend Shared Function GetStringBfu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150088), resourceCulture)
    End Function

    Friend Shared Function GetStringBfv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150126), resourceCulture)
    End Function

    Friend Shared Function GetStringBfw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150031), resourceCulture)
    End Function

    Friend Shared Function GetStringBfx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150070), resourceCulture)
    End Function

    Friend Shared Function GetStringBfy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149976), resourceCulture)
    End Function

    Friend Shared Function GetStringBfz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150013), resourceCulture)
    End Function

    Friend Shared Function GetStringBga() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149917), resourceCulture)
    End Function

    Friend Shared Function GetStringBgb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149889), resourceCulture)
    End Function

    Friend Shared Function GetStringBgc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149921), resourceCulture)
    End Function

    Friend Shared Function GetStringBgd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149885), resourceCulture)
    End Function

    Friend Shared Function GetStringBge() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149785), resourceCulture)
    End Function

    Friend Shared Function GetStringBgf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149823), resourceCulture)
    End Function

    Friend Shared Function GetStringBgg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149723), resourceCulture)
    End Function

    Friend Shared Function GetStringBgh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149755), resourceCulture)
    End Function

    Friend Shared Function GetStringBgi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149729), resourceCulture)
    End Function

    Friend Shared Function GetStringBgj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149642), resourceCulture)
    End Function

    Friend Shared Function GetStringBgk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149679), resourceCulture)
    End Function

    Friend Shared Function GetStringBgl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149577), resourceCulture)
    End Function

    Friend Shared Function GetStringBgm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149610), resourceCulture)
    End Function

    Friend Shared Function GetBitmapDz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149510), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149567), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149552), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149545), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149538), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149467), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149451), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149500), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149493), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149486), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513149479), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBgn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149400), resourceCulture)
    End Function

    Friend Shared Function GetStringBgo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149386), resourceCulture)
    End Function

    Friend Shared Function GetStringBgp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149418), resourceCulture)
    End Function

    Friend Shared Function GetStringBgq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149327), resourceCulture)
    End Function

    Friend Shared Function GetStringBgr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149371), resourceCulture)
    End Function

    Friend Shared Function GetStringBgs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149345), resourceCulture)
    End Function

    Friend Shared Function GetStringBgt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149263), resourceCulture)
    End Function

    Friend Shared Function GetStringBgu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149294), resourceCulture)
    End Function

    Friend Shared Function GetStringBgv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149204), resourceCulture)
    End Function

    Friend Shared Function GetStringBgw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149186), resourceCulture)
    End Function

    Friend Shared Function GetStringBgx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149220), resourceCulture)
    End Function

    Friend Shared Function GetStringBgy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149133), resourceCulture)
    End Function

    Friend Shared Function GetStringBgz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149174), resourceCulture)
    End Function

    Friend Shared Function GetStringBha() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149086), resourceCulture)
    End Function

    Friend Shared Function GetStringBhb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149060), resourceCulture)
    End Function

    Friend Shared Function GetStringBhc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149100), resourceCulture)
    End Function

    Friend Shared Function GetStringBhd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149000), resourceCulture)
    End Function

    Friend Shared Function GetStringBhe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149024), resourceCulture)
    End Function

    Friend Shared Function GetStringBhf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148932), resourceCulture)
    End Function

    Friend Shared Function GetStringBhg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148968), resourceCulture)
    End Function

    Friend Shared Function GetStringBhh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161156), resourceCulture)
    End Function

    Friend Shared Function GetStringBhi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161189), resourceCulture)
    End Function

    Friend Shared Function GetStringBhj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161093), resourceCulture)
    End Function

    Friend Shared Function GetStringBhk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161134), resourceCulture)
    End Function

    Friend Shared Function GetStringBhl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161041), resourceCulture)
    End Function

    Friend Shared Function GetStringBhm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161068), resourceCulture)
    End Function

    Friend Shared Function GetStringEl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160973), resourceCulture)
    End Function

    Friend Shared Function GetStringEm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161004), resourceCulture)
    End Function

    Friend Shared Function GetStringEn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160918), resourceCulture)
    End Function

    Friend Shared Function GetStringEo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160937), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBhn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160840), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBho() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160833), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBhp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160890), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBhq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160883), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160868), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160797), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBhr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513152336), resourceCulture)
    End Function

    Friend Shared Function GetBitmapEr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160790), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEs() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160783), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160768), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160825), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160818), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160811), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160732), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapEy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160725), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBhs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160718), resourceCulture)
    End Function

    Friend Shared Function GetStringBht() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160763), resourceCulture)
    End Function

    Friend Shared Function GetStringBhu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160736), resourceCulture)
    End Function

    Friend Shared Function GetStringBhv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160653), resourceCulture)
    End Function

    Friend Shared Function GetStringBhw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160692), resourceCulture)
    End Function

    Friend Shared Function GetBitmapEz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160675), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160596), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160589), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160582), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160639), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBhx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160626), resourceCulture)
    End Function

    Friend Shared Function GetStringBhy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160537), resourceCulture)
    End Function

    Friend Shared Function GetStringBhz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160518), resourceCulture)
    End Function

    Friend Shared Function GetBitmapFe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160553), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160546), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160475), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160460), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160453), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapFj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513160507), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBia() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160492), resourceCulture)
    End Function

    Friend Shared Function GetStringBib() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160400), resourceCulture)
    End Function

    Friend Shared Function GetStringBic() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160436), resourceCulture)
    End Function

    Friend Shared Function GetStringBid() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160346), resourceCulture)
    End Function

    Friend Shared Function GetStringBie() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160376), resourceCulture)
    End Function

    Friend Shared Function GetStringBif() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160287), resourceCulture)
    End Function

    Friend Shared Function GetStringBig() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160259), resourceCulture)
    End Function

    Friend Shared Function GetStringBih() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160295), resourceCulture)
    End Function

    Friend Shared Function GetStringBii() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160200), resourceCulture)
    End Function

    Friend Shared Function GetStringBij() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160228), resourceCulture)
    End Function

    Friend Shared Function GetStringBik() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160189), resourceCulture)
    End Function

    Friend Shared Function GetStringBil() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160076), resourceCulture)
    End Function

    Friend Shared Function GetStringFk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160118), resourceCulture)
    End Function

    Friend Shared Function GetStringFl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160030), resourceCulture)
    End Function

    Friend Shared Function GetStringFm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160006), resourceCulture)
    End Function

    Friend Shared Function GetStringFn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160045), resourceCulture)
    End Function

    Friend Shared Function GetStringFo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159956), resourceCulture)
    End Function

    Friend Shared Function GetStringFp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159992), resourceCulture)
    End Function

    Friend Shared Function GetStringFq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159979), resourceCulture)
    End Function

    Friend Shared Function GetStringFr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159895), resourceCulture)
    End Function

    Friend Shared Function GetStringFs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159875), resourceCulture)
    End Function

    Friend Shared Function GetStringFt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159919), resourceCulture)
    End Function

    Friend Shared Function GetStringFu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159834), resourceCulture)
    End Function

    Friend Shared Function GetStringFv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159813), resourceCulture)
    End Function

    Friend Shared Function GetStringFw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159856), resourceCulture)
    End Function

    Friend Shared Function GetStringFx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159843), resourceCulture)
    End Function

    Friend Shared Function GetStringFy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159758), resourceCulture)
    End Function

    Friend Shared Function GetStringFz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159801), resourceCulture)
    End Function

    Friend Shared Function GetStringGa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159780), resourceCulture)
    End Function

    Friend Shared Function GetStringGb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159703), resourceCulture)
    End Function

    Friend Shared Function GetStringGc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159736), resourceCulture)
    End Function

    Friend Shared Function GetStringGd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159641), resourceCulture)
    End Function

    Friend Shared Function GetStringGe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159670), resourceCulture)
    End Function

    Friend Shared Function GetStringGf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159578), resourceCulture)
    End Function

    Friend Shared Function GetStringGg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159554), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBim() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159594), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBin() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159587), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBio() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159508), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringGh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159488), resourceCulture)
    End Function

    Friend Shared Function GetStringGi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159527), resourceCulture)
    End Function

    Friend Shared Function GetStringGj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159430), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBip() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159459), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBiq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159381), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringGk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159422), resourceCulture)
    End Function

    Friend Shared Function GetStringGl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159395), resourceCulture)
    End Function

    Friend Shared Function GetStringGm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159296), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBir() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159339), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringGn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159260), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBis() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159241), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBit() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159288), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBiu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159281), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBiv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159274), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBiw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159267), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBix() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159188), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringGo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159181), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBiy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159221), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBiz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159204), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringGp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163227), resourceCulture)
    End Function

    Friend Shared Function GetStringGq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163202), resourceCulture)
    End Function

    Friend Shared Function GetStringGr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163247), resourceCulture)
    End Function

    Friend Shared Function GetStringGs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163161), resourceCulture)
    End Function

    Friend Shared Function GetStringGt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163136), resourceCulture)
    End Function

    Friend Shared Function GetStringGu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163191), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBja() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163170), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163099), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163084), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163077), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBje() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163134), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163127), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163112), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163105), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBji() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163034), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163027), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163012), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjl() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163069), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513163062), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringGv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163055), resourceCulture)
    End Function

    Friend Shared Function GetStringGw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162962), resourceCulture)
    End Function

    Friend Shared Function GetStringGx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163000), resourceCulture)
    End Function

    Friend Shared Function GetStringGy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162979), resourceCulture)
    End Function

    Friend Shared Function GetStringGz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162887), resourceCulture)
    End Function

    Friend Shared Function GetStringHa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162917), resourceCulture)
    End Function

    Friend Shared Function GetStringHb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162828), resourceCulture)
    End Function

    Friend Shared Function GetStringHc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162864), resourceCulture)
    End Function

    Friend Shared Function GetStringHd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162782), resourceCulture)
    End Function

    Friend Shared Function GetStringHe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162753), resourceCulture)
    End Function

    Friend Shared Function GetStringHf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162789), resourceCulture)
    End Function

    Friend Shared Function GetStringHg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162701), resourceCulture)
    End Function

    Friend Shared Function GetStringHh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162741), resourceCulture)
    End Function

    Friend Shared Function GetStringHi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162648), resourceCulture)
    End Function

    Friend Shared Function GetStringHj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162687), resourceCulture)
    End Function

    Friend Shared Function GetStringHk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162584), resourceCulture)
    End Function

    Friend Shared Function GetStringHl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162617), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBjn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162527), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162512), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162505), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162498), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162555), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjs() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162540), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162535), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBju() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162455), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162443), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162492), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162485), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162478), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBjz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162471), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBka() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162392), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162385), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162422), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162401), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBke() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162318), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162357), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162268), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162261), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBki() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162254), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162294), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162207), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringHm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162192), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBkl() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162233), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162226), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBkn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162219), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBko() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162140), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162133), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162126), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162119), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162168), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162161), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHs() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162154), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162147), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162068), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162061), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162054), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162111), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162096), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapHz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162089), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapIa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162082), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapIb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513162011), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringBkp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161996), resourceCulture)
    End Function

    Friend Shared Function GetStringBkq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162041), resourceCulture)
    End Function

    Friend Shared Function GetStringBkr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161949), resourceCulture)
    End Function

    Friend Shared Function GetStringBks() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161931), resourceCulture)
    End Function

    Friend Shared Function GetStringBkt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161973), resourceCulture)
    End Function

    Friend Shared Function GetStringBku() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161885), resourceCulture)
    End Function

    Friend Shared Function GetStringBkv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161856), resourceCulture)
    End Function

    Friend Shared Function GetStringBkw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161897), resourceCulture)
    End Function

    Friend Shared Function GetStringBkx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161804), resourceCulture)
    End Function

    Friend Shared Function GetStringBky() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161837), resourceCulture)
    End Function

    Friend Shared Function GetStringBkz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161732), resourceCulture)
    End Function

    Friend Shared Function GetStringBla() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161778), resourceCulture)
    End Function

    Friend Shared Function GetStringBlb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161763), resourceCulture)
    End Function

    Friend Shared Function GetStringBlc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161675), resourceCulture)
    End Function

    Friend Shared Function GetStringBld() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161696), resourceCulture)
    End Function

    Friend Shared Function GetStringIc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161608), resourceCulture)
    End Function

    Friend Shared Function GetStringId() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161652), resourceCulture)
    End Function

    Friend Shared Function GetStringIe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161564), resourceCulture)
    End Function

    Friend Shared Function GetStringIg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161598), resourceCulture)
    End Function

    Friend Shared Function GetStringIh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161499), resourceCulture)
    End Function

    Friend Shared Function GetStringIi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161474), resourceCulture)
    End Function

    Friend Shared Function GetStringIj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161438), resourceCulture)
    End Function

    Friend Shared Function GetStringIk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161468), resourceCulture)
    End Function

    Friend Shared Function GetStringIl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161441), resourceCulture)
    End Function

    Friend Shared Function GetStringIm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161347), resourceCulture)
    End Function

    Friend Shared Function GetStringIo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161308), resourceCulture)
    End Function

    Friend Shared Function GetStringIp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161282), resourceCulture)
    End Function

    Friend Shared Function GetStringIq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161318), resourceCulture)
    End Function

    Friend Shared Function GetStringIr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161231), resourceCulture)
    End Function

    Friend Shared Function GetStringIt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161265), resourceCulture)
    End Function

    Friend Shared Function GetStringIu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161251), resourceCulture)
    End Function

    Friend Shared Function GetStringIv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157062), resourceCulture)
    End Function

    Friend Shared Function GetStringIw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157095), resourceCulture)
    End Function

    Friend Shared Function GetStringIx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157002), resourceCulture)
    End Function

    Friend Shared Function GetStringIy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157043), resourceCulture)
    End Function

    Friend Shared Function GetStringIz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156955), resourceCulture)
    End Function

    Friend Shared Function GetStringJa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156990), resourceCulture)
    End Function

    Friend Shared Function GetStringJb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156894), resourceCulture)
    End Function

    Friend Shared Function GetStringJc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156866), resourceCulture)
    End Function

    Friend Shared Function GetStringJd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156904), resourceCulture)
    End Function

    Friend Shared Function GetStringJe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156818), resourceCulture)
    End Function

    Friend Shared Function GetStringJf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156859), resourceCulture)
    End Function

    Friend Shared Function GetStringJg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156767), resourceCulture)
    End Function

    Friend Shared Function GetStringJh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156740), resourceCulture)
    End Function

    Friend Shared Function GetStringJi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156773), resourceCulture)
    End Function

    Friend Shared Function GetStringJj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156677), resourceCulture)
    End Function

    Friend Shared Function GetStringJk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156721), resourceCulture)
    End Function

    Friend Shared Function GetStringJl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156632), resourceCulture)
    End Function

    Friend Shared Function GetStringJm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156670), resourceCulture)
    End Function

    Friend Shared Function GetStringJn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156572), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBle() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156546), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156603), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156588), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringJo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156581), resourceCulture)
    End Function

    Friend Shared Function GetStringJp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156499), resourceCulture)
    End Function

    Friend Shared Function GetStringJq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156538), resourceCulture)
    End Function

    Friend Shared Function GetStringJr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156442), resourceCulture)
    End Function

    Friend Shared Function GetStringJs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156477), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBlh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156448), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringJt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156377), resourceCulture)
    End Function

    Friend Shared Function GetStringJu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156363), resourceCulture)
    End Function

    Friend Shared Function GetStringJv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156399), resourceCulture)
    End Function

    Friend Shared Function GetStringJw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156300), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBli() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156337), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156330), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156323), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBll() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156244), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156237), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBln() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156230), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156287), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156272), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156267), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156187), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBls() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156172), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringJx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156165), resourceCulture)
    End Function

    Friend Shared Function GetStringJy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156207), resourceCulture)
    End Function

    Friend Shared Function GetStringJz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156119), resourceCulture)
    End Function

    Friend Shared Function GetStringKa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156103), resourceCulture)
    End Function

    Friend Shared Function GetStringKb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156140), resourceCulture)
    End Function

    Friend Shared Function GetStringKc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156056), resourceCulture)
    End Function

    Friend Shared Function GetStringKd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156037), resourceCulture)
    End Function

    Friend Shared Function GetStringKe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156082), resourceCulture)
    End Function

    Friend Shared Function GetStringKf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155993), resourceCulture)
    End Function

    Friend Shared Function GetStringKg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155977), resourceCulture)
    End Function

    Friend Shared Function GetStringKh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156023), resourceCulture)
    End Function

    Friend Shared Function GetStringKi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155928), resourceCulture)
    End Function

    Friend Shared Function GetStringKj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155967), resourceCulture)
    End Function

    Friend Shared Function GetStringKk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155945), resourceCulture)
    End Function

    Friend Shared Function GetStringKl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155863), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBlt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155897), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155890), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155883), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155804), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155797), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBly() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155790), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBlz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155783), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringKm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155832), resourceCulture)
    End Function

    Friend Shared Function GetStringKn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155810), resourceCulture)
    End Function

    Friend Shared Function GetStringKo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155771), resourceCulture)
    End Function

    Friend Shared Function GetStringKp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155667), resourceCulture)
    End Function

    Friend Shared Function GetStringKq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155693), resourceCulture)
    End Function

    Friend Shared Function GetStringKr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155593), resourceCulture)
    End Function

    Friend Shared Function GetStringKs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155616), resourceCulture)
    End Function

    Friend Shared Function GetStringKt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155582), resourceCulture)
    End Function

    Friend Shared Function GetStringKu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155479), resourceCulture)
    End Function

    Friend Shared Function GetStringKv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155503), resourceCulture)
    End Function

    Friend Shared Function GetStringKw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155398), resourceCulture)
    End Function

    Friend Shared Function GetStringKx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155358), resourceCulture)
    End Function

    Friend Shared Function GetStringKy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155381), resourceCulture)
    End Function

    Friend Shared Function GetStringKz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148815), resourceCulture)
    End Function

    Friend Shared Function GetStringLa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513147379), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBma() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155283), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155268), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155325), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155318), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBme() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155311), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155296), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155225), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155218), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155211), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155260), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155253), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBml() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155246), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155239), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155160), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringLb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155153), resourceCulture)
    End Function

    Friend Shared Function GetStringLc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155196), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBmo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155183), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155168), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155097), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155090), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBms() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155083), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155132), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155125), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155118), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513155111), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159128), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringLd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159121), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBmy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159162), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBmz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159155), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBna() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159140), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159069), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159062), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159055), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBne() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159040), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159097), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBng() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159090), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513159083), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringLe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159004), resourceCulture)
    End Function

    Friend Shared Function GetStringLf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158986), resourceCulture)
    End Function

    Friend Shared Function GetStringLg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159014), resourceCulture)
    End Function

    Friend Shared Function GetStringLh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158924), resourceCulture)
    End Function

    Friend Shared Function GetStringLi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158968), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBni() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158948), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158877), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158870), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnl() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158863), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158848), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringLj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158905), resourceCulture)
    End Function

    Friend Shared Function GetStringLk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158805), resourceCulture)
    End Function

    Friend Shared Function GetStringLl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158834), resourceCulture)
    End Function

    Friend Shared Function GetStringLm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158751), resourceCulture)
    End Function

    Friend Shared Function GetStringLn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158724), resourceCulture)
    End Function

    Friend Shared Function GetStringLo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158769), resourceCulture)
    End Function

    Friend Shared Function GetStringLp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158671), resourceCulture)
    End Function

    Friend Shared Function GetStringLq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158695), resourceCulture)
    End Function

    Friend Shared Function GetStringLr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158601), resourceCulture)
    End Function

    Friend Shared Function GetStringLs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158646), resourceCulture)
    End Function

    Friend Shared Function GetStringLt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158627), resourceCulture)
    End Function

    Friend Shared Function GetStringLu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158536), resourceCulture)
    End Function

    Friend Shared Function GetStringLv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158572), resourceCulture)
    End Function

    Friend Shared Function GetStringLw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158485), resourceCulture)
    End Function

    Friend Shared Function GetStringLx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158524), resourceCulture)
    End Function

    Friend Shared Function GetStringLy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158505), resourceCulture)
    End Function

    Friend Shared Function GetStringLz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158422), resourceCulture)
    End Function

    Friend Shared Function GetStringMa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148632), resourceCulture)
    End Function

    Friend Shared Function GetStringMb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148750), resourceCulture)
    End Function

    Friend Shared Function GetStringMc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148570), resourceCulture)
    End Function

    Friend Shared Function GetStringMd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513153277), resourceCulture)
    End Function

    Friend Shared Function GetStringMe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513153051), resourceCulture)
    End Function

    Friend Shared Function GetStringMf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148531), resourceCulture)
    End Function

    Friend Shared Function GetStringMg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158403), resourceCulture)
    End Function

    Friend Shared Function GetStringMh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148895), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBnn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158439), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBno() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158360), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158349), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringMi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158337), resourceCulture)
    End Function

    Friend Shared Function GetStringMj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158378), resourceCulture)
    End Function

    Friend Shared Function GetStringMk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158289), resourceCulture)
    End Function

    Friend Shared Function GetStringMl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158334), resourceCulture)
    End Function

    Friend Shared Function GetStringMm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158239), resourceCulture)
    End Function

    Friend Shared Function GetStringMn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158269), resourceCulture)
    End Function

    Friend Shared Function GetStringMo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158172), resourceCulture)
    End Function

    Friend Shared Function GetStringMp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158206), resourceCulture)
    End Function

    Friend Shared Function GetStringMq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158111), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBnq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158081), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158125), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBns() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158040), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158033), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158026), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158019), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158068), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringMr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158061), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBnx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157982), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBny() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157975), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBnz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157960), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158015), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBob() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513158000), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157993), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBod() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157913), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157906), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBof() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157899), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBog() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157948), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157941), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157934), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157927), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBok() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157848), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBol() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157841), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBom() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157834), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBon() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157827), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringMs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157876), resourceCulture)
    End Function

    Friend Shared Function GetStringMt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157862), resourceCulture)
    End Function

    Friend Shared Function GetStringMu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157823), resourceCulture)
    End Function

    Friend Shared Function GetStringMv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157715), resourceCulture)
    End Function

    Friend Shared Function GetStringMw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157747), resourceCulture)
    End Function

    Friend Shared Function GetStringMx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157640), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBoo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157671), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringMy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157592), resourceCulture)
    End Function

    Friend Shared Function GetStringMz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157621), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBop() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157520), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157513), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringNa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157506), resourceCulture)
    End Function

    Friend Shared Function GetStringNb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157540), resourceCulture)
    End Function

    Friend Shared Function GetStringNc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157457), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBor() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157498), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBos() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157491), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBot() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157476), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBou() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157405), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBov() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157398), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBow() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157391), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBox() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157438), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157431), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBoz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157416), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157409), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157338), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringNd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157331), resourceCulture)
    End Function

    Friend Shared Function GetStringNe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157357), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBpc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157257), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157250), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157289), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157207), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157192), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBph() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157185), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157242), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157235), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpk() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157220), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpl() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513157149), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringNf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157142), resourceCulture)
    End Function

    Friend Shared Function GetStringNg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157121), resourceCulture)
    End Function

    Friend Shared Function GetStringNh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157164), resourceCulture)
    End Function

    Friend Shared Function GetStringNi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169375), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBpm() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169344), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpn() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169398), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpo() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169391), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpp() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169376), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringNj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169305), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBpq() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169329), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpr() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169322), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBps() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169315), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpt() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169236), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpu() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169229), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpv() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169222), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpw() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169279), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpx() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169264), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpy() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169252), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBpz() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169165), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqa() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169158), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqb() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169201), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqc() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169117), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringNk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169097), resourceCulture)
    End Function

    Friend Shared Function GetStringNl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169142), resourceCulture)
    End Function

    Friend Shared Function GetStringNm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169123), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBqd() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513169032), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetStringNn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169069), resourceCulture)
    End Function

    Friend Shared Function GetStringNo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168978), resourceCulture)
    End Function

    Friend Shared Function GetStringNp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513169014), resourceCulture)
    End Function

    Friend Shared Function GetStringNq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168920), resourceCulture)
    End Function

    Friend Shared Function GetStringNr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168948), resourceCulture)
    End Function

    Friend Shared Function GetStringNs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168854), resourceCulture)
    End Function

    Friend Shared Function GetStringNt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168894), resourceCulture)
    End Function

    Friend Shared Function GetStringNu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168867), resourceCulture)
    End Function

    Friend Shared Function GetStringNv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168768), resourceCulture)
    End Function

    Friend Shared Function GetStringNw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168809), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBqe() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513168731), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqf() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513168716), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqg() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513168709), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513168766), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqi() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513168759), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetBitmapBqj() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513168744), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function
End Class
