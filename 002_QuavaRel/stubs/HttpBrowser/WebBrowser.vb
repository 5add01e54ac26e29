' Stand-in for the Windows Forms WebBrowser control, which has no engine under Mono: a hidden
' control that fetches its Url over HTTP on Refresh and gives the page's text as DocumentText.
' A page that can't be had gives empty text.
Imports System.Windows.Forms

Public Class WebBrowser
    Inherits Control

    Public Property Url As Uri
    Private Text_ As String = ""

    Public ReadOnly Property DocumentText As String
        Get
            Return Text_
        End Get
    End Property

    Public Overrides Sub Refresh()
        Try
            Using client As New Net.WebClient
                Text_ = client.DownloadString(Url)
            End Using
        Catch ex As Exception
            Text_ = ""
        End Try
    End Sub
End Class
