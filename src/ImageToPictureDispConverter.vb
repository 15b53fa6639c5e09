Option Explicit On
Option Strict On

Imports System.Windows.Forms

'This class converts .NET images to COM IPictureDisp objects
Public Class ImageToPictureDispConverter
    Inherits AxHost

    Public Sub New()
        ' The string parameter is the CLSID for the OLE 
        ' StdPicture class.
        MyBase.New("{63109182-966B-4e3c-A8B2-8BC4A88D221C}")
    End Sub

    Public Function GetIPictureDispFromImage( _
        ByVal oImage As System.Drawing.Image) _
        As stdole.IPictureDisp
        Dim oImageDisp As stdole.IPictureDisp = _
            DirectCast(System.Windows.Forms.AxHost.GetIPictureDispFromPicture(oImage), _
            stdole.IPictureDisp)
        Return oImageDisp
    End Function
End Class
