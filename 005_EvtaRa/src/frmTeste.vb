''' <summary>
''' The empty test window opened from the debug panel; it adds no code of its own.
''' </summary>
Public Class frmTeste

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
