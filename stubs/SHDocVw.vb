' Stand-in for the SHDocVw COM browser (Internet Explorer), which cannot be had here.
' It keeps what LicenceForm tells it (Visible and the address navigated to) and writes
' the address to the console instead of opening a browser.
Namespace SHDocVw

    Public Interface InternetExplorer
        Property Visible As Boolean
        Sub Navigate(ByVal URL As String)
    End Interface

    Public Class InternetExplorerClass
        Implements InternetExplorer

        Public Property Visible As Boolean Implements InternetExplorer.Visible
        Public Property LocationURL As String

        Public Sub Navigate(ByVal URL As String) Implements InternetExplorer.Navigate
            LocationURL = URL
            Console.WriteLine("Browser stand-in: navigate to " & URL)
        End Sub
    End Class

End Namespace
