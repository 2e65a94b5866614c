''' <summary>
''' Declares the Win32 PeekMessage call with its removal flag, the keyboard and mouse message ranges
''' used as filter bounds, and the message structures it takes.
''' </summary>
Public Class CHourGlass
    Private Declare Function PeekMessage Lib "user32" Alias "PeekMessageA" (ByVal lpMsg As MSG, ByVal hwnd As Long, ByVal wMsgFilterMin As Long, ByVal wMsgFilterMax As Long, ByVal wRemoveMsg As Long) As Long
    ''' <summary>
    ''' Passed as wRemoveMsg, it makes PeekMessage take the message it finds off the queue.
    ''' </summary>
    Private Const PM_REMOVE As Integer = 1
    Private Const WM_MOUSELAST As Integer = 521
    Private Const WM_MOUSEFIRST As Integer = 512
    Private Const WM_KEYFIRST As Integer = 256
    Private Const WM_KEYLAST As Integer = 264

    ''' <summary>
    ''' Private, so no code outside the class can create an instance.
    ''' </summary>
    Private Sub New()
    End Sub

    Private Structure MSG
        Public hwnd As Long
        Public message As Long
        Public wParam As Long
        Public lParam As Long
        Public time As Long
        Public pt As POINTAPI
    End Structure

    Private Structure POINTAPI
        Public x As Long
        Public y As Long
    End Structure
End Class
