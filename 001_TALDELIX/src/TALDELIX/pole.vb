' Holds the state of a Windows Forms window: a white pen, an 8-point Arial font, flags, fixed-size
' Single tables and min/max values; the constructor builds the controls and Dispose frees them.
Namespace TALDELIX
Partial Public Class pole
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts at -1, which lies outside every zero-based index.
    ''' </summary>
    Dim i_row As Short = -1

    Dim Pen2 As New Pen(Color.White)
    Dim drawFont1 As New Font("Arial", 8)
    Dim b_err As Boolean = False
    Dim b_ris As Boolean = False

    ''' <summary>
    ''' VB upper bounds are inclusive, so nj2_1(7, 39) holds 8 × 40 = 320 values.
    ''' </summary>
    Dim nj2_1(7, 39), nj2_2(7, 33), nj2_3(7, 27) As Single
    Dim nj2_4(7, 21), nj2_5(7, 15), nj2_6(9, 8) As Single
    Dim b_tab As Boolean = False
    Dim nj1_1(7, 24), nj1_2(7, 24), nj1_3(7, 25) As Single
    Dim nj1_4(7, 23), nj1_5(7, 23), nj1_6(7, 23) As Single
    Dim nj1_7(7, 21), nj1_8(7, 25), nj1_9(7, 24) As Single
    Dim nj1_10(7, 24), nj1_11(7, 14) As Single
    Dim b_load As Boolean = False
    Dim b_otchet As Boolean = False
    ' Cell results of ToolStripButton4_Click that ris draws (slots listed there) and their extremes.
    Dim nmas(,,) As Single
    Dim nmin, nmax, nx_delta, ny_delta As Single
    Dim nmx_min, nmx_max, nmy_min, nmy_max As Single
    Dim nmx_min_dl, nmx_max_dl, nmy_min_dl, nmy_max_dl As Single

    Public Sub New()
        InitializeComponent()
    End Sub

    'Переопределяет метод Dispose формы для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' When disposing is False, the components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
