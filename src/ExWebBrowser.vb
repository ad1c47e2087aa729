Imports System.ComponentModel

''' <summary>
''' Arguments of ExWebBrowser.NewWindow2. A handler hands back in ppDisp the browser that is to
''' receive the new window; Cancel drops the new window altogether.
''' </summary>
Public Class WebBrowserNewWindow2EventArgs
    Inherits CancelEventArgs

    Public Property ppDisp As Object
End Class

''' <summary>
''' A WebBrowser that raises NewWindow2 when a page asks for a new window, so that the window can
''' be opened in a browser of the program's own instead of a separate one.
''' </summary>
Public Class ExWebBrowser
    Inherits WebBrowser

    Public Event NewWindow2 As EventHandler(Of WebBrowserNewWindow2EventArgs)

    ''' <summary>
    ''' Set on a browser that has been handed out as the target of a new window.
    ''' </summary>
    Public Property RegisterAsBrowser As Boolean

    ''' <summary>
    ''' The object that stands for this browser when it is handed back through ppDisp.
    ''' </summary>
    Public ReadOnly Property Application As Object
        Get
            Return Me
        End Get
    End Property

    Protected Overrides Sub OnNewWindow(ByVal e As CancelEventArgs)
        Dim args As New WebBrowserNewWindow2EventArgs
        RaiseEvent NewWindow2(Me, args)
        Dim wbTarget As WebBrowser = TryCast(args.ppDisp, WebBrowser)
        If args.Cancel Then
            e.Cancel = True
        ElseIf wbTarget IsNot Nothing Then
            ' The link that asked for the window is the one the status text shows.
            e.Cancel = True
            wbTarget.Navigate(StatusText)
        Else
            MyBase.OnNewWindow(e)
        End If
    End Sub
End Class
