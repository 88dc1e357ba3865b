Imports System
Imports System.Runtime.InteropServices

Public Class clsFormUtilities

    Private m_ControlPositions() As ControlPositionType
    Private m_FormWid As Single
    Private m_FormHgt As Single

#Region " Remove Close Button "

    <DllImport("user32.dll", EntryPoint:="GetSystemMenu")> _
    Private Shared Function GetSystemMenu(ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    End Function


    <DllImport("user32.dll", EntryPoint:="GetMenuItemCount")> _
    Private Shared Function GetMenuItemCount(ByVal hMenu As IntPtr) As Int32
    End Function

    <DllImport("user32.dll", EntryPoint:="DrawMenuBar")> _
    Private Shared Function DrawMenuBar(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="RemoveMenu")> _
    Private Shared Function RemoveMenu(ByVal hMenu As IntPtr, ByVal uPosition As UInt32, ByVal uFlags As UInt32) As Boolean
    End Function

    Const MF_BYPOSITION As Integer = &H400
    Const MF_REMOVE As Integer = &H1000

    Public Shared Sub RemoveCloseButton(ByVal frm As Windows.Forms.Form)
        ' The system menu is a Windows API; elsewhere CreateParams and OnFormClosing keep the window open.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        Dim hSysMenu As IntPtr = GetSystemMenu(frm.Handle, False)
        If hSysMenu <> IntPtr.Zero Then
            'Get system menu's item count
            Dim iMenuItemCount As Int32 = GetMenuItemCount(hSysMenu)
            'If the system menu has items
            If iMenuItemCount > 0 Then 'Disable close button
                RemoveMenu(hSysMenu, CType(6, UInt32), CType(MF_BYPOSITION Or MF_REMOVE, UInt32))
                'This call must be needed to see the modifications
                DrawMenuBar(frm.Handle)
            End If
        End If
    End Sub

#End Region

    Private Structure ControlPositionType
        Public Left As Single
        Public Top As Single
        Public Width As Single
        Public Height As Single
        Public FontSize As Single
    End Structure

End Class
