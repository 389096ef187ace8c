Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports Microsoft.VisualBasic


''' <summary>
''' Has no members, and NotInheritable stops it serving as a base class.
''' </summary>
Public NotInheritable Class ReservedStub

End Class
