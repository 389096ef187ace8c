Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Drawing.Text

''' <summary>
''' Has no members, and NotInheritable stops it serving as a base class.
''' </summary>
Public NotInheritable Class ReservedPlaceholder

End Class
