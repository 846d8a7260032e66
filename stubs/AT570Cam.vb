' Stand-in for the AT-570 camera library. OpenEx connects; the preview shows nothing. Capture
' writes a blank JPEG picture to the temporary folder and then raises OnCameraStatus(1) on the
' caller's (UI) thread, after the call has returned; GetCaptureName gives the picture's path.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms

Namespace AT570CamLib_NET

    Public Class AT570CamLib

        Public Event OnCameraStatus(ByVal EventCode As Integer)

        Private Const CAPTURE_DONE As Integer = 1

        Private bOpen, bPreview As Boolean
        Private strCaptureName As String = ""

        Public Function OpenEx(ByVal hWnd As IntPtr) As Boolean
            bOpen = True
            Return True
        End Function

        Public Sub Close()
            bPreview = False
            bOpen = False
        End Sub

        Public Sub PreviewStart()
            bPreview = bOpen
        End Sub

        Public Sub PreviewStop()
            bPreview = False
        End Sub

        Public Sub Capture()
            If Not bOpen Then Return
            ' Each picture gets a new name; the previous one is removed when it is no longer open.
            Dim previous As String = strCaptureName
            strCaptureName = Path.Combine(Path.GetTempPath(), "AT570Cam_" & DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".jpg")
            Using picture As New Bitmap(640, 480)
                Using g As Graphics = Graphics.FromImage(picture)
                    g.Clear(Color.White)
                End Using
                picture.Save(strCaptureName, ImageFormat.Jpeg)
            End Using
            If previous <> "" Then
                Try
                    File.Delete(previous)
                Catch ex As Exception
                End Try
            End If
            AT570UHF_NET.DeviceEvents.Post(Sub() RaiseEvent OnCameraStatus(CAPTURE_DONE))
        End Sub

        Public Function GetCaptureName() As String
            Return strCaptureName
        End Function

    End Class

End Namespace
