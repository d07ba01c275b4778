' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which can't be
' had here: only the one member that the add-in calls.

Imports System.Drawing

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' Returns a picture of the icon, as stdole.IPictureDisp.
        ''' </summary>
        Public Function IconToIPicture(ByVal icon As Icon) As Object
            Return New IconPicture(icon)
        End Function

    End Module

    ''' <summary>
    ''' A picture of type icon with the icon's width and height in HIMETRIC units (0.01 mm) at
    ''' 96 pixels an inch. There is no GDI here, so it has no handle and can't be rendered.
    ''' </summary>
    Friend Class IconPicture
        Implements stdole.IPictureDisp

        Private Const PICTYPE_ICON As Short = 3
        Private ReadOnly m_width As Integer
        Private ReadOnly m_height As Integer

        Public Sub New(ByVal icon As Icon)
            m_width = icon.Width * 2540 \ 96
            m_height = icon.Height * 2540 \ 96
        End Sub

        Public ReadOnly Property Handle() As Integer Implements stdole.IPictureDisp.Handle
            Get
                Return 0
            End Get
        End Property

        Public Property hPal() As Integer Implements stdole.IPictureDisp.hPal

        Public ReadOnly Property Type() As Short Implements stdole.IPictureDisp.Type
            Get
                Return PICTYPE_ICON
            End Get
        End Property

        Public ReadOnly Property Width() As Integer Implements stdole.IPictureDisp.Width
            Get
                Return m_width
            End Get
        End Property

        Public ReadOnly Property Height() As Integer Implements stdole.IPictureDisp.Height
            Get
                Return m_height
            End Get
        End Property

        Public Sub Render(ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, _
                          ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal cxSrc As Integer, ByVal cySrc As Integer, _
                          ByVal prcWBounds As IntPtr) Implements stdole.IPictureDisp.Render
            Throw New NotSupportedException("No device to render to here.")
        End Sub
    End Class

End Namespace
