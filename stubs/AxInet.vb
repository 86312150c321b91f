' Stand-in for the Internet Transfer ActiveX control (AxInetCtlsObjects.AxInet), which has no
' COM host here. It is invisible at run time, as the real control is, keeps no OCX state, and
' OpenURL downloads the page with System.Net.WebClient; a failed fetch raises its error.
Namespace AxInetCtlsObjects

    Public Class AxInet
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            Visible = False
        End Sub

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Function OpenURL(ByVal URL As String) As String
            Using Client As New System.Net.WebClient()
                Return Client.DownloadString(URL)
            End Using
        End Function

    End Class

End Namespace
