' Stand-in for the Internet Explorer browser control (AxSHDocVw.AxWebBrowser, an ActiveX control).
' There is no COM here and a browser is not rebuilt: this control only keeps the address given to
' Navigate2 and shows it as its text.
Public Class AxWebBrowser
    Inherits System.Windows.Forms.Label
    Implements System.ComponentModel.ISupportInitialize

    ' The ActiveX state the designer restores; nothing reads it.
    Public Property OcxState As System.Windows.Forms.AxHost.State

    Public Sub Navigate2(ByVal URL As Object)
        Text = CStr(URL)
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class
