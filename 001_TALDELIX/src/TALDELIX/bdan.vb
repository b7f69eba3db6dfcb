' Computes the value L0 from four inputs and shows it in Label1, both in millimetres and as a
' multiple of the Combo4 value. Every handler first checks IsInitializing, which only bdan_Load
' sets, so events raised before the form has loaded are ignored. Combo1 fills Text2 items 24 and
' 25 from a fixed table. Check1, Combo4 and Combo5 choose a Combo3 index. Most paths end in lanan,
' either directly or through the Combo3 and Text2 change events that setting those controls
' raises.
Option Strict Off
Option Explicit On
Namespace TALDELIX
Friend Class bdan
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Starts False and becomes True only in bdan_Load, so control setup done before Load runs
	''' triggers no recalculation.
	''' </summary>
	Dim IsInitializing As Boolean = False
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        If Not IsInitializing Then Exit Sub

        ' Only the checked state acts. Index 2 is the default, Combo5 index 0 or 5 moves it to 0,
        ' index 4 moves it to 1, and less_ may force 0 last. Lanan is not called here; the change
        ' reaches it through Combo3_SelectedIndexChanged, which fires only if the index actually
        ' changed.
        If Check1.CheckState = 1 Then
            Combo3.SelectedIndex = 2
            ' горячекатаная и термомеханически обработанная периодическая арматура
            If Combo5.SelectedIndex = 0 Or Combo5.SelectedIndex = 5 Then Combo3.SelectedIndex = 0 ' A240
            If Combo5.SelectedIndex = 4 Then Combo3.SelectedIndex = 1 ' B500
            less_()
        End If
    End Sub

    ''' <summary>
    ''' Forces Combo3 to index 0 when Combo5's text contains any of the five markers. InStr must
    ''' return more than 1, so a marker at the very first character does not count. With no match,
    ''' Combo3 is left unchanged.
    ''' </summary>
    Private Sub less_()
        ' композитной полимерной арматуры для бетонных и железобетонных конструкций

        Dim l As Short : l = 0

        If InStr(1, Combo5.Text, "АСК") > 1 Then l = 1
        If InStr(1, Combo5.Text, "АБК") > 1 Then l = 1
        If InStr(1, Combo5.Text, "АУК") > 1 Then l = 1
        If InStr(1, Combo5.Text, "ААК") > 1 Then l = 1
        If InStr(1, Combo5.Text, "АКК") > 1 Then l = 1

        If l = 1 Then Combo3.SelectedIndex = 0

    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        If Not IsInitializing Then Exit Sub

        ' Both fields are locked before the lookup; only the last case unlocks them for the user's
        ' own pair.
        Text2.Item(24).ReadOnly = True
        Text2.Item(25).ReadOnly = True

        sys9 = sys8

        ' SelectedIndex is zero-based, so adding 1 maps the list to cases 1 to 17. With no
        ' selection (-1), no case matches and the fields stay locked with their old text.
        Select Case Combo1.SelectedIndex + 1
            Case 1
                ' Each write to a Text2 item raises Text2_TextChanged, which calls lanan, so lanan
                ' runs after each field update and again at the end.
                Text2.Item(24).Text = "13.3"
                Text2.Item(25).Text = "2.04"
            Case 2
                Text2.Item(24).Text = "19.4"
                Text2.Item(25).Text = "2.65"
            Case 3
                Text2.Item(24).Text = "25.5"
                Text2.Item(25).Text = "3.77"
            Case 4
                Text2.Item(24).Text = "40.8"
                Text2.Item(25).Text = "4.89"
            Case 5
                Text2.Item(24).Text = "55"
                Text2.Item(25).Text = "5.7"
            Case 6
                Text2.Item(24).Text = "68.5"
                Text2.Item(25).Text = "6.73"
            Case 7
                Text2.Item(24).Text = "78.5"
                Text2.Item(25).Text = "7.6"
            Case 8
                Text2.Item(24).Text = "107"
                Text2.Item(25).Text = "9.2"
            Case 9
                Text2.Item(24).Text = "133"
                Text2.Item(25).Text = "10.7"
            Case 10
                Text2.Item(24).Text = "158"
                Text2.Item(25).Text = "11.7"
            Case 11
                Text2.Item(24).Text = "178"
                Text2.Item(25).Text = "13.3"
            Case 12
                Text2.Item(24).Text = "204"
                Text2.Item(25).Text = "14.3"
            Case 13
                Text2.Item(24).Text = "230"
                Text2.Item(25).Text = "15.3"
            Case 14
                Text2.Item(24).Text = "255"
                Text2.Item(25).Text = "16.3"
            Case 15
                Text2.Item(24).Text = "275"
                Text2.Item(25).Text = "17.3"
            Case 16
                Text2.Item(24).Text = "300"
                Text2.Item(25).Text = "18.3"
            Case 17
                ' Keeps whatever text the fields held and only makes them editable.
                Text2.Item(24).ReadOnly = False
                Text2.Item(25).ReadOnly = False

        End Select

        lanan()

    End Sub

    Private Sub Label26_Click()

    End Sub

    Private Sub lanan()
        Dim L0 As Short

        ' Reset first, so a failed calculation shows 0 rather than a stale result.
        Label1.Text = "L0,ан = 0"

        ' Val gives 0 for empty or non-numeric text. A zero divisor makes the Double result
        ' infinite, and storing it in the Short L0 overflows; that error, like any result beyond
        ' the Short range, jumps to 5 and skips the label update.
        On Error GoTo 5

        Dim A As Single
        If Val(Combo4.Text) <= 32 Then
            A = 1
        Else
            A = 0.9
        End If
        ' The area and perimeter terms cancel, leaving Combo5·d / (4·Combo3·A·Text2(25)) with d
        ' the Combo4 value. Example: 500, 20, 2.5, A=1 and 2.04 give 10000 / 20.4 = 490.2, stored
        ' as 490.
        L0 = 10 * (Val(Combo5.Text) * ((Val(Combo4.Text) / 10) ^ 2) * 3.1415 / 4 / Val(Combo3.Text) / A / Val(Text2.Item(25).Text) / ((Val(Combo4.Text) / 10) * 3.1415))

        Label1.Text = "L0,ан = " & Microsoft.VisualBasic.Compatibility.VB6.Format(L0, "0") & " мм"
        ' Continuing the example, 490 / 20 is shown as (24.5d).
        Label1.Text = Label1.Text & " (" & Microsoft.VisualBasic.Compatibility.VB6.Format(L0 / Val(Combo4.Text), "0.#") & "d)"
5:

    End Sub

    Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
        If Not IsInitializing Then Exit Sub

        lanan()

    End Sub

    Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.SelectedIndexChanged
        If Not IsInitializing Then Exit Sub

        If Check1.CheckState = 1 Then
            Combo3.SelectedIndex = 2
            ' горячекатаная и термомеханически обработанная периодическая арматура
            If Combo5.SelectedIndex = 0 Or Combo5.SelectedIndex = 5 Then Combo3.SelectedIndex = 0 ' A240
            If Combo5.SelectedIndex = 4 Then Combo3.SelectedIndex = 1 ' B500
            less_()
        End If

        lanan()
    End Sub

    ''' <summary>
    ''' This handler and SelectedIndexChanged share the same body, so one pick from the list can run
    ''' this logic twice.
    ''' </summary>
    Private Sub Combo5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.TextChanged
        If Not IsInitializing Then Exit Sub

        If Check1.CheckState = 1 Then
            Combo3.SelectedIndex = 2
            ' горячекатаная и термомеханически обработанная периодическая арматура
            If Combo5.SelectedIndex = 0 Or Combo5.SelectedIndex = 5 Then Combo3.SelectedIndex = 0 ' A240
            If Combo5.SelectedIndex = 4 Then Combo3.SelectedIndex = 1 ' B500
            less_()
        End If

        lanan()

    End Sub

    Private Sub Combo5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.SelectedIndexChanged
        If Not IsInitializing Then Exit Sub

        If Check1.CheckState = 1 Then
            Combo3.SelectedIndex = 2
            ' горячекатаная и термомеханически обработанная периодическая арматура
            If Combo5.SelectedIndex = 0 Or Combo5.SelectedIndex = 5 Then Combo3.SelectedIndex = 0 ' A240
            If Combo5.SelectedIndex = 4 Then Combo3.SelectedIndex = 1 ' B500
            less_()
        End If

        lanan()

    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        If Not IsInitializing Then Exit Sub
        ' Text2 is a control array; the index identifies which item changed.
        Dim Index As Short = Text2.GetIndex(eventSender)

        ss = Text2(Index).Text : sys9 = sys8 : Dim n As Short
        n = InStr(1, ss, ",", vbTextCompare)
        ' Only text holding a comma is rewritten. The first comma becomes a dot and the value is
        ' reformatted to at most three decimals. The swap is then repeated because Format uses the
        ' culture's decimal separator, e.g. "2,5" becomes "2.5".
        If n > 0 Then
            ss = Strings.Left(ss, n - 1) & "." & Strings.Right(ss, Len(ss) - n)
            ss = Microsoft.VisualBasic.Compatibility.VB6.Format(Val(ss), "0.0##") : n = InStr(1, ss, ",", vbTextCompare)
            If n > 0 Then ss = Strings.Left(ss, n - 1) & "." & Strings.Right(ss, Len(ss) - n)
            Dim p As Integer = Text2(Index).SelectionStart
            ' Writing back raises this handler again, but the text now has no comma, so that pass
            ' only calls lanan. The caret position is restored so typing continues in place.
            Text2(Index).Text = ss
            Text2(Index).SelectionStart = p
        End If
        lanan()
    End Sub

    Private Sub bdan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsInitializing = True
    End Sub
End Class
End Namespace
