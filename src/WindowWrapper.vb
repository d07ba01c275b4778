' Wraps a raw window handle as an IWin32Window, so that a WinForms form can be shown owned by that
' native window.
Imports System
Imports System.Windows.Forms
Imports Microsoft

Public Class WindowWrapper : Implements IWin32Window

    Public Sub New(ByVal handle As IntPtr)
        hwnd = handle
    End Sub

    Public ReadOnly Property Handle() As IntPtr Implements System.Windows.Forms.IWin32Window.Handle
        Get
            Return hwnd
        End Get
    End Property

    Private hwnd As IntPtr
End Class
