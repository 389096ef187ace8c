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
            Dim temp As Global.System.Resources.ResourceManager = New PlaceholderResourceManager(StringDecoder.ResolveString(513146884), GetType(LocalizedResources).Assembly)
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

    Friend Shared Function bfi() As String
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

    Friend Shared Function bfj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150455), resourceCulture)
    End Function

    Friend Shared Function bfk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150361), resourceCulture)
    End Function

    Friend Shared Function bfl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150396), resourceCulture)
    End Function

    Friend Shared Function bfm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150373), resourceCulture)
    End Function

    Friend Shared Function bfn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150282), resourceCulture)
    End Function

    Friend Shared Function bfo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150316), resourceCulture)
    End Function

    Friend Shared Function bfp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150228), resourceCulture)
    End Function

    Friend Shared Function bfq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150262), resourceCulture)
    End Function

    Friend Shared Function bfr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150173), resourceCulture)
    End Function

    Friend Shared Function bfs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150147), resourceCulture)
    End Function

    Friend Shared Function bft() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150182), resourceCulture)
    End Function

    Friend Shared Function bfu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150088), resourceCulture)
    End Function

    Friend Shared Function bfv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150126), resourceCulture)
    End Function

    Friend Shared Function bfw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150031), resourceCulture)
    End Function

    Friend Shared Function bfx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150070), resourceCulture)
    End Function

    Friend Shared Function bfy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149976), resourceCulture)
    End Function

    Friend Shared Function bfz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513150013), resourceCulture)
    End Function

    Friend Shared Function bga() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149917), resourceCulture)
    End Function

    Friend Shared Function bgb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149889), resourceCulture)
    End Function

    Friend Shared Function GetStringBgc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149921), resourceCulture)
    End Function

    Friend Shared Function GetStringBgd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149885), resourceCulture)
    End Function

    Friend Shared Function bge() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149785), resourceCulture)
    End Function

    Friend Shared Function bgf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149823), resourceCulture)
    End Function

    Friend Shared Function bgg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149723), resourceCulture)
    End Function

    Friend Shared Function GetStringBgh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149755), resourceCulture)
    End Function

    Friend Shared Function bgi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149729), resourceCulture)
    End Function

    Friend Shared Function GetStringBgj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149642), resourceCulture)
    End Function

    Friend Shared Function bgk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149679), resourceCulture)
    End Function

    Friend Shared Function bgl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149577), resourceCulture)
    End Function

    Friend Shared Function bgm() As String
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

    Friend Shared Function bgn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149400), resourceCulture)
    End Function

    Friend Shared Function bgo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149386), resourceCulture)
    End Function

    Friend Shared Function bgp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149418), resourceCulture)
    End Function

    Friend Shared Function bgq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149327), resourceCulture)
    End Function

    Friend Shared Function bgr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149371), resourceCulture)
    End Function

    Friend Shared Function bgs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149345), resourceCulture)
    End Function

    Friend Shared Function bgt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149263), resourceCulture)
    End Function

    Friend Shared Function bgu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149294), resourceCulture)
    End Function

    Friend Shared Function bgv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149204), resourceCulture)
    End Function

    Friend Shared Function bgw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149186), resourceCulture)
    End Function

    Friend Shared Function GetStringBgx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149220), resourceCulture)
    End Function

    Friend Shared Function bgy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149133), resourceCulture)
    End Function

    Friend Shared Function bgz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149174), resourceCulture)
    End Function

    Friend Shared Function bha() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149086), resourceCulture)
    End Function

    Friend Shared Function bhb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149060), resourceCulture)
    End Function

    Friend Shared Function bhc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149100), resourceCulture)
    End Function

    Friend Shared Function GetStringBhd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149000), resourceCulture)
    End Function

    Friend Shared Function GetStringBhe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513149024), resourceCulture)
    End Function

    Friend Shared Function bhf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148932), resourceCulture)
    End Function

    Friend Shared Function bhg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148968), resourceCulture)
    End Function

    Friend Shared Function bhh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161156), resourceCulture)
    End Function

    Friend Shared Function bhi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161189), resourceCulture)
    End Function

    Friend Shared Function bhj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161093), resourceCulture)
    End Function

    Friend Shared Function bhk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161134), resourceCulture)
    End Function

    Friend Shared Function bhl() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161041), resourceCulture)
    End Function

    Friend Shared Function bhm() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161068), resourceCulture)
    End Function

    Friend Shared Function el() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160973), resourceCulture)
    End Function

    Friend Shared Function em() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161004), resourceCulture)
    End Function

    Friend Shared Function en() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160918), resourceCulture)
    End Function

    Friend Shared Function eo() As String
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

    Friend Shared Function bhr() As String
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

    Friend Shared Function bid() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160346), resourceCulture)
    End Function

    Friend Shared Function bie() As String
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

    Friend Shared Function bii() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160200), resourceCulture)
    End Function

    Friend Shared Function bij() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513160228), resourceCulture)
    End Function

    Friend Shared Function bik() As String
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

    Friend Shared Function fo() As String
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

    Friend Shared Function fz() As String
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

    Friend Shared Function gd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159641), resourceCulture)
    End Function

    Friend Shared Function ge() As String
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

    Friend Shared Function gh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159488), resourceCulture)
    End Function

    Friend Shared Function gi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513159527), resourceCulture)
    End Function

    Friend Shared Function gj() As String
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

    Friend Shared Function gn() As String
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

    Friend Shared Function gp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163227), resourceCulture)
    End Function

    Friend Shared Function gq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163202), resourceCulture)
    End Function

    Friend Shared Function gr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163247), resourceCulture)
    End Function

    Friend Shared Function gs() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163161), resourceCulture)
    End Function

    Friend Shared Function GetStringGt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163136), resourceCulture)
    End Function

    Friend Shared Function gu() As String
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

    Friend Shared Function gv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163055), resourceCulture)
    End Function

    Friend Shared Function gw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162962), resourceCulture)
    End Function

    Friend Shared Function gx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513163000), resourceCulture)
    End Function

    Friend Shared Function gy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162979), resourceCulture)
    End Function

    Friend Shared Function gz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162887), resourceCulture)
    End Function

    Friend Shared Function ha() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162917), resourceCulture)
    End Function

    Friend Shared Function hb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162828), resourceCulture)
    End Function

    Friend Shared Function GetStringHc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162864), resourceCulture)
    End Function

    Friend Shared Function hd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162782), resourceCulture)
    End Function

    Friend Shared Function he() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162753), resourceCulture)
    End Function

    Friend Shared Function hf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162789), resourceCulture)
    End Function

    Friend Shared Function hg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162701), resourceCulture)
    End Function

    Friend Shared Function hh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162741), resourceCulture)
    End Function

    Friend Shared Function hi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162648), resourceCulture)
    End Function

    Friend Shared Function hj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162687), resourceCulture)
    End Function

    Friend Shared Function hk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162584), resourceCulture)
    End Function

    Friend Shared Function hl() As String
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

    Friend Shared Function bkj() As System.Drawing.Bitmap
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

    Friend Shared Function bkp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161996), resourceCulture)
    End Function

    Friend Shared Function bkq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513162041), resourceCulture)
    End Function

    Friend Shared Function bkr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161949), resourceCulture)
    End Function

    Friend Shared Function bks() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161931), resourceCulture)
    End Function

    Friend Shared Function GetStringBkt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161973), resourceCulture)
    End Function

    Friend Shared Function bku() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161885), resourceCulture)
    End Function

    Friend Shared Function bkv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161856), resourceCulture)
    End Function

    Friend Shared Function bkw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161897), resourceCulture)
    End Function

    Friend Shared Function GetStringBkx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161804), resourceCulture)
    End Function

    Friend Shared Function bky() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161837), resourceCulture)
    End Function

    Friend Shared Function bkz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161732), resourceCulture)
    End Function

    Friend Shared Function bla() As String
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

    Friend Shared Function ie() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161564), resourceCulture)
    End Function

    Friend Shared Function ig() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161598), resourceCulture)
    End Function

    Friend Shared Function ih() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161499), resourceCulture)
    End Function

    Friend Shared Function ii() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161474), resourceCulture)
    End Function

    Friend Shared Function ij() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161438), resourceCulture)
    End Function

    Friend Shared Function ik() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161468), resourceCulture)
    End Function

    Friend Shared Function il() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161441), resourceCulture)
    End Function

    Friend Shared Function im() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161347), resourceCulture)
    End Function

    Friend Shared Function io() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161308), resourceCulture)
    End Function

    Friend Shared Function ip() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161282), resourceCulture)
    End Function

    Friend Shared Function iq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161318), resourceCulture)
    End Function

    Friend Shared Function ir() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161231), resourceCulture)
    End Function

    Friend Shared Function it() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161265), resourceCulture)
    End Function

    Friend Shared Function iu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513161251), resourceCulture)
    End Function

    Friend Shared Function iv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157062), resourceCulture)
    End Function

    Friend Shared Function iw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157095), resourceCulture)
    End Function

    Friend Shared Function ix() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157002), resourceCulture)
    End Function

    Friend Shared Function iy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157043), resourceCulture)
    End Function

    Friend Shared Function iz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156955), resourceCulture)
    End Function

    Friend Shared Function GetStringJa() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156990), resourceCulture)
    End Function

    Friend Shared Function jb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156894), resourceCulture)
    End Function

    Friend Shared Function GetStringJc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156866), resourceCulture)
    End Function

    Friend Shared Function jd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156904), resourceCulture)
    End Function

    Friend Shared Function GetStringJe() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156818), resourceCulture)
    End Function

    Friend Shared Function jf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156859), resourceCulture)
    End Function

    Friend Shared Function jg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156767), resourceCulture)
    End Function

    Friend Shared Function jh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156740), resourceCulture)
    End Function

    Friend Shared Function ji() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156773), resourceCulture)
    End Function

    Friend Shared Function jj() As String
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

    Friend Shared Function jq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156538), resourceCulture)
    End Function

    Friend Shared Function jr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156442), resourceCulture)
    End Function

    Friend Shared Function js() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156477), resourceCulture)
    End Function

    Friend Shared Function GetBitmapBlh() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.ResolveString(513156448), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function jt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156377), resourceCulture)
    End Function

    Friend Shared Function ju() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156363), resourceCulture)
    End Function

    Friend Shared Function jv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156399), resourceCulture)
    End Function

    Friend Shared Function jw() As String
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

    Friend Shared Function jx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156165), resourceCulture)
    End Function

    Friend Shared Function jy() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156207), resourceCulture)
    End Function

    Friend Shared Function jz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156119), resourceCulture)
    End Function

    Friend Shared Function ka() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156103), resourceCulture)
    End Function

    Friend Shared Function kb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156140), resourceCulture)
    End Function

    Friend Shared Function kc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156056), resourceCulture)
    End Function

    Friend Shared Function kd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156037), resourceCulture)
    End Function

    Friend Shared Function ke() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156082), resourceCulture)
    End Function

    Friend Shared Function kf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155993), resourceCulture)
    End Function

    Friend Shared Function kg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155977), resourceCulture)
    End Function

    Friend Shared Function kh() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513156023), resourceCulture)
    End Function

    Friend Shared Function GetStringKi() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155928), resourceCulture)
    End Function

    Friend Shared Function kj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155967), resourceCulture)
    End Function

    Friend Shared Function kk() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155945), resourceCulture)
    End Function

    Friend Shared Function kl() As String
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

    Friend Shared Function km() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155832), resourceCulture)
    End Function

    Friend Shared Function kn() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155810), resourceCulture)
    End Function

    Friend Shared Function ko() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155771), resourceCulture)
    End Function

    Friend Shared Function kp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155667), resourceCulture)
    End Function

    Friend Shared Function kq() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155693), resourceCulture)
    End Function

    Friend Shared Function kr() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155593), resourceCulture)
    End Function

    Friend Shared Function ks() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155616), resourceCulture)
    End Function

    Friend Shared Function kt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155582), resourceCulture)
    End Function

    Friend Shared Function ku() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155479), resourceCulture)
    End Function

    Friend Shared Function kv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155503), resourceCulture)
    End Function

    Friend Shared Function kw() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155398), resourceCulture)
    End Function

    Friend Shared Function kx() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155358), resourceCulture)
    End Function

    Friend Shared Function ky() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513155381), resourceCulture)
    End Function

    Friend Shared Function GetStringKz() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148815), resourceCulture)
    End Function

    Friend Shared Function la() As String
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

    Friend Shared Function ld() As String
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

    Friend Shared Function lj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158905), resourceCulture)
    End Function

    Friend Shared Function lk() As String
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

    Friend Shared Function lo() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158769), resourceCulture)
    End Function

    Friend Shared Function lp() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158671), resourceCulture)
    End Function

    Friend Shared Function lq() As String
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

    Friend Shared Function lu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158536), resourceCulture)
    End Function

    Friend Shared Function lv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158572), resourceCulture)
    End Function

    Friend Shared Function lw() As String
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

    Friend Shared Function ma() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148632), resourceCulture)
    End Function

    Friend Shared Function mb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148750), resourceCulture)
    End Function

    Friend Shared Function mc() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148570), resourceCulture)
    End Function

    Friend Shared Function md() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513153277), resourceCulture)
    End Function

    Friend Shared Function [me]() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513153051), resourceCulture)
    End Function

    Friend Shared Function mf() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513148531), resourceCulture)
    End Function

    Friend Shared Function mg() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158403), resourceCulture)
    End Function

    Friend Shared Function mh() As String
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

    Friend Shared Function mj() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513158378), resourceCulture)
    End Function

    Friend Shared Function mk() As String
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

    Friend Shared Function bnq() As System.Drawing.Bitmap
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

    Friend Shared Function ms() As String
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

    Friend Shared Function mw() As String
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

    Friend Shared Function na() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157506), resourceCulture)
    End Function

    Friend Shared Function nb() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157540), resourceCulture)
    End Function

    Friend Shared Function nc() As String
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

    Friend Shared Function nd() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513157331), resourceCulture)
    End Function

    Friend Shared Function ne() As String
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

    Friend Shared Function nj() As String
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

    Friend Shared Function ns() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168854), resourceCulture)
    End Function

    Friend Shared Function nt() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168894), resourceCulture)
    End Function

    Friend Shared Function GetStringNu() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168867), resourceCulture)
    End Function

    Friend Shared Function nv() As String
        Return GetResourceManager().GetString(StringDecoder.ResolveString(513168768), resourceCulture)
    End Function

    Friend Shared Function nw() As String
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

    Friend Shared Function arrow_green_down() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("arrow_green_down", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function arrow_green_right() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("arrow_green_right", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function BlankImage() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("BlankImage", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function BuyLinkLicence145USDText() As String
        Return GetResourceManager().GetString("BuyLinkLicence145USDText", resourceCulture)
    End Function

    Friend Shared Function BuyLinkLicence288USDText() As String
        Return GetResourceManager().GetString("BuyLinkLicence288USDText", resourceCulture)
    End Function

    Friend Shared Function BuyLinkLicence576USDText() As String
        Return GetResourceManager().GetString("BuyLinkLicence576USDText", resourceCulture)
    End Function

    Friend Shared Function CheckForUpdates() As String
        Return GetResourceManager().GetString("CheckForUpdates", resourceCulture)
    End Function

    Friend Shared Function CheckForUpdatesHint() As String
        Return GetResourceManager().GetString("CheckForUpdatesHint", resourceCulture)
    End Function

    Friend Shared Function DuplicateBranchMessage() As String
        Return GetResourceManager().GetString("DuplicateBranchMessage", resourceCulture)
    End Function

    Friend Shared Function DuplicateBranchTitle() As String
        Return GetResourceManager().GetString("DuplicateBranchTitle", resourceCulture)
    End Function

    Friend Shared Function EmptyListMessage() As String
        Return GetResourceManager().GetString("EmptyListMessage", resourceCulture)
    End Function

    Friend Shared Function ErrorCaption() As String
        Return GetResourceManager().GetString("ErrorCaption", resourceCulture)
    End Function

    Friend Shared Function ExpiredNoText() As String
        Return GetResourceManager().GetString("ExpiredNoText", resourceCulture)
    End Function

    Friend Shared Function FolderWatermarkNoneChecked() As String
        Return GetResourceManager().GetString("FolderWatermarkNoneChecked", resourceCulture)
    End Function

    Friend Shared Function FolderWatermarksWithErrors() As String
        Return GetResourceManager().GetString("FolderWatermarksWithErrors", resourceCulture)
    End Function

    Friend Shared Function FolderWatermarkTypeMissing() As String
        Return GetResourceManager().GetString("FolderWatermarkTypeMissing", resourceCulture)
    End Function

    Friend Shared Function FtpHostName() As String
        Return GetResourceManager().GetString("FtpHostName", resourceCulture)
    End Function

    Friend Shared Function FtpInitialRemoteDirectory() As String
        Return GetResourceManager().GetString("FtpInitialRemoteDirectory", resourceCulture)
    End Function

    Friend Shared Function FtpPassword() As String
        Return GetResourceManager().GetString("FtpPassword", resourceCulture)
    End Function

    Friend Shared Function FtpPort() As String
        Return GetResourceManager().GetString("FtpPort", resourceCulture)
    End Function

    Friend Shared Function FtpUserName() As String
        Return GetResourceManager().GetString("FtpUserName", resourceCulture)
    End Function

    Friend Shared Function FtpUseSecureConnection() As String
        Return GetResourceManager().GetString("FtpUseSecureConnection", resourceCulture)
    End Function

    Friend Shared Function ImageMissing() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("ImageMissing", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function ImagesListEmpty() As String
        Return GetResourceManager().GetString("ImagesListEmpty", resourceCulture)
    End Function

    Friend Shared Function ImageWatermarkNeedsFile() As String
        Return GetResourceManager().GetString("ImageWatermarkNeedsFile", resourceCulture)
    End Function

    Friend Shared Function lcAddBorder() As String
        Return GetResourceManager().GetString("lcAddBorder", resourceCulture)
    End Function

    Friend Shared Function LicenceAddedMessage() As String
        Return GetResourceManager().GetString("LicenceAddedMessage", resourceCulture)
    End Function

    Friend Shared Function LicenceFailedMessage() As String
        Return GetResourceManager().GetString("LicenceFailedMessage", resourceCulture)
    End Function

    Friend Shared Function LicenceNotSetText() As String
        Return GetResourceManager().GetString("LicenceNotSetText", resourceCulture)
    End Function

    Friend Shared Function LicenceSetText() As String
        Return GetResourceManager().GetString("LicenceSetText", resourceCulture)
    End Function

    Friend Shared Function MissingValueMessage() As String
        Return GetResourceManager().GetString("MissingValueMessage", resourceCulture)
    End Function

    Friend Shared Function MoreInfo() As String
        Return GetResourceManager().GetString("MoreInfo", resourceCulture)
    End Function

    Friend Shared Function MoreInfoMarked() As String
        Return GetResourceManager().GetString("MoreInfoMarked", resourceCulture)
    End Function

    Friend Shared Function NewBranchPrompt() As String
        Return GetResourceManager().GetString("NewBranchPrompt", resourceCulture)
    End Function

    Friend Shared Function NewBranchTitle() As String
        Return GetResourceManager().GetString("NewBranchTitle", resourceCulture)
    End Function

    Friend Shared Function NoOptionSelectedMessage() As String
        Return GetResourceManager().GetString("NoOptionSelectedMessage", resourceCulture)
    End Function

    Friend Shared Function pic_not_found() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("pic_not_found", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function ReadyText() As String
        Return GetResourceManager().GetString("ReadyText", resourceCulture)
    End Function

    Friend Shared Function RegisteredMenuImage() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("RegisteredMenuImage", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function RegisteredMenuText() As String
        Return GetResourceManager().GetString("RegisteredMenuText", resourceCulture)
    End Function

    Friend Shared Function RemoveFolderWatermarkQuestion() As String
        Return GetResourceManager().GetString("RemoveFolderWatermarkQuestion", resourceCulture)
    End Function

    Friend Shared Function RemoveFolderWatermarkTitle() As String
        Return GetResourceManager().GetString("RemoveFolderWatermarkTitle", resourceCulture)
    End Function

    Friend Shared Function RemoveWatermarkQuestion() As String
        Return GetResourceManager().GetString("RemoveWatermarkQuestion", resourceCulture)
    End Function

    Friend Shared Function RemoveWatermarkTitle() As String
        Return GetResourceManager().GetString("RemoveWatermarkTitle", resourceCulture)
    End Function

    Friend Shared Function SaveSetupErrorText() As String
        Return GetResourceManager().GetString("SaveSetupErrorText", resourceCulture)
    End Function

    Friend Shared Function SetupFileMissingPrefix() As String
        Return GetResourceManager().GetString("SetupFileMissingPrefix", resourceCulture)
    End Function

    Friend Shared Function SetupFileMissingSuffix() As String
        Return GetResourceManager().GetString("SetupFileMissingSuffix", resourceCulture)
    End Function

    Friend Shared Function SetupVersionWarningCaption() As String
        Return GetResourceManager().GetString("SetupVersionWarningCaption", resourceCulture)
    End Function

    Friend Shared Function SetupVersionWarningText() As String
        Return GetResourceManager().GetString("SetupVersionWarningText", resourceCulture)
    End Function

    Friend Shared Function StartedProcessingText() As String
        Return GetResourceManager().GetString("StartedProcessingText", resourceCulture)
    End Function

    Friend Shared Function StatusOkIcon() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("StatusOkIcon", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function StyleBottomLeftText() As String
        Return GetResourceManager().GetString("StyleBottomLeftText", resourceCulture)
    End Function

    Friend Shared Function StyleBottomRightText() As String
        Return GetResourceManager().GetString("StyleBottomRightText", resourceCulture)
    End Function

    Friend Shared Function StyleCenterText() As String
        Return GetResourceManager().GetString("StyleCenterText", resourceCulture)
    End Function

    Friend Shared Function StylePercentText() As String
        Return GetResourceManager().GetString("StylePercentText", resourceCulture)
    End Function

    Friend Shared Function StylePixelText() As String
        Return GetResourceManager().GetString("StylePixelText", resourceCulture)
    End Function

    Friend Shared Function StyleStretchText() As String
        Return GetResourceManager().GetString("StyleStretchText", resourceCulture)
    End Function

    Friend Shared Function StyleTiledText() As String
        Return GetResourceManager().GetString("StyleTiledText", resourceCulture)
    End Function

    Friend Shared Function StyleTopLeftText() As String
        Return GetResourceManager().GetString("StyleTopLeftText", resourceCulture)
    End Function

    Friend Shared Function StyleTopRightText() As String
        Return GetResourceManager().GetString("StyleTopRightText", resourceCulture)
    End Function

    Friend Shared Function TextWatermarkNeedsText() As String
        Return GetResourceManager().GetString("TextWatermarkNeedsText", resourceCulture)
    End Function

    Friend Shared Function UnregisteredMenuImage() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("UnregisteredMenuImage", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function UnregisteredMenuText() As String
        Return GetResourceManager().GetString("UnregisteredMenuText", resourceCulture)
    End Function

    Friend Shared Function UpgradeNoticeText() As String
        Return GetResourceManager().GetString("UpgradeNoticeText", resourceCulture)
    End Function

    Friend Shared Function UpgradePromptLine1() As String
        Return GetResourceManager().GetString("UpgradePromptLine1", resourceCulture)
    End Function

    Friend Shared Function UpgradePromptLine2() As String
        Return GetResourceManager().GetString("UpgradePromptLine2", resourceCulture)
    End Function

    Friend Shared Function UpgradePromptLine3() As String
        Return GetResourceManager().GetString("UpgradePromptLine3", resourceCulture)
    End Function

    Friend Shared Function UpgradePromptTitle() As String
        Return GetResourceManager().GetString("UpgradePromptTitle", resourceCulture)
    End Function

    Friend Shared Function UploadSetupTitle() As String
        Return GetResourceManager().GetString("UploadSetupTitle", resourceCulture)
    End Function

    Friend Shared Function Wasserzeichen() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("Wasserzeichen", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function WatermarkAlreadyExists() As String
        Return GetResourceManager().GetString("WatermarkAlreadyExists", resourceCulture)
    End Function

    Friend Shared Function WatermarkAlreadyExistsTitle() As String
        Return GetResourceManager().GetString("WatermarkAlreadyExistsTitle", resourceCulture)
    End Function

    Friend Shared Function WatermarkFolderNotFound() As String
        Return GetResourceManager().GetString("WatermarkFolderNotFound", resourceCulture)
    End Function

    Friend Shared Function WatermarkLockIcon() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("WatermarkLockIcon", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function WatermarkNoneChecked() As String
        Return GetResourceManager().GetString("WatermarkNoneChecked", resourceCulture)
    End Function

    Friend Shared Function WatermarkOverlayErrorText() As String
        Return GetResourceManager().GetString("WatermarkOverlayErrorText", resourceCulture)
    End Function

    Friend Shared Function WatermarksWithErrors() As String
        Return GetResourceManager().GetString("WatermarksWithErrors", resourceCulture)
    End Function

    Friend Shared Function WatermarkTypeMissing() As String
        Return GetResourceManager().GetString("WatermarkTypeMissing", resourceCulture)
    End Function

    Friend Shared Function WizardCompleteText1() As String
        Return GetResourceManager().GetString("WizardCompleteText1", resourceCulture)
    End Function

    Friend Shared Function WizardCompleteText2() As String
        Return GetResourceManager().GetString("WizardCompleteText2", resourceCulture)
    End Function

    Friend Shared Function WizardCompleteText3() As String
        Return GetResourceManager().GetString("WizardCompleteText3", resourceCulture)
    End Function

    Friend Shared Function WizardScreenshot1() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("WizardScreenshot1", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function WizardScreenshot2() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("WizardScreenshot2", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function WizardScreenshot3() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("WizardScreenshot3", resourceCulture), System.Drawing.Bitmap)
    End Function

    Friend Shared Function WordpressHostname() As String
        Return GetResourceManager().GetString("WordpressHostname", resourceCulture)
    End Function

    Friend Shared Function WordpressPassword() As String
        Return GetResourceManager().GetString("WordpressPassword", resourceCulture)
    End Function

    Friend Shared Function WordpressUsername() As String
        Return GetResourceManager().GetString("WordpressUsername", resourceCulture)
    End Function
End Class
