' Dialog hosting a web browser that closes with OK once the browser loads a specific eBay page, or
' when the user presses OK or Cancel. The page check runs only when validatingSite is eBay, and
' that property defaults to Unknown.
Namespace eg
Partial Public Class Webform
    Public Enum ValidatingSiteType
        Unknown = 0
        eBay = 1
        Flickr = 2
    End Enum

    Private _ValidatingSite As ValidatingSiteType = ValidatingSiteType.Unknown
    Public Property validatingSite() As ValidatingSiteType
        Get
            Return _ValidatingSite
        End Get
        Set(ByVal value As ValidatingSiteType)
            _ValidatingSite = value
        End Set
    End Property

    ''' <summary>
    ''' Runs after every page load. Only the eBay case is handled, so with Unknown or Flickr the
    ''' dialog stays open until a button is pressed. The length test guards Substring, which throws
    ''' on a shorter URL.
    ''' </summary>
    Private Sub Webform_Shown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Select Case validatingSite
            Case ValidatingSiteType.eBay
                If Not WebBrowser1.Url.ToString = String.Empty Then
                    If WebBrowser1.Url.ToString.Length > 90 Then
                        If WebBrowser1.Url.ToString.Substring(0, 90) = "http://my.ebay.com/ws/eBayISAPI.dll?MyEbay&gbh=1&CurrentPage=MyeBayAllBuying" Then
                            'eBay login completed...
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The DialogResult set here tells the code that showed the dialog which button closed it.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
End Namespace
