' Stand-in for Windows Media Player's ActiveX control (AxWMPLib), which needs COM.
' It opens the source that it is given and shows it, but renders no sound.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports WMPLib

Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Label
        Implements ISupportInitialize

        Private mURL As String = ""

        Public Event MediaError(ByVal sender As Object, ByVal e As _WMPOCXEvents_MediaErrorEvent)

        Public Property OcxState As AxHost.State

        ' Setting a source opens it: a local path or file: URI as a file, any other address through WebRequest.
        Public Property URL As String
            Get
                Return mURL
            End Get
            Set(ByVal value As String)
                mURL = value
                Text = ""
                If value = "" Then Return
                Try
                    Dim source As Uri = Nothing
                    If Uri.TryCreate(value, UriKind.Absolute, source) AndAlso Not source.IsFile Then
                        WebRequest.Create(source).GetResponse().Close()
                    Else
                        File.OpenRead(If(source Is Nothing, value, source.LocalPath)).Close()
                    End If
                    Text = value
                Catch ex As Exception
                    RaiseEvent MediaError(Me, New _WMPOCXEvents_MediaErrorEvent(New FailedMedia(value, ex.HResult)))
                End Try
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' A source that failed to open, with the HResult of what it hit.
        Private Class FailedMedia
            Implements IWMPMedia2, IWMPErrorItem

            Private ReadOnly mSourceURL As String
            Private ReadOnly mErrorCode As Integer

            Public Sub New(ByVal sourceURL As String, ByVal errorCode As Integer)
                mSourceURL = sourceURL
                mErrorCode = errorCode
            End Sub

            Public ReadOnly Property [Error] As IWMPErrorItem Implements IWMPMedia2.Error
                Get
                    Return Me
                End Get
            End Property

            Public ReadOnly Property sourceURL As String Implements IWMPMedia2.sourceURL
                Get
                    Return mSourceURL
                End Get
            End Property

            Public ReadOnly Property errorCode As Integer Implements IWMPErrorItem.errorCode
                Get
                    Return mErrorCode
                End Get
            End Property
        End Class
    End Class

    Public Class _WMPOCXEvents_MediaErrorEvent
        Public pMediaObject As Object

        Public Sub New(ByVal pMediaObject As Object)
            Me.pMediaObject = pMediaObject
        End Sub
    End Class
End Namespace
