' Builds a query over the Tornado table from the custom-query group's text boxes and stores it in
' UserQ.CustomUserQ1, which Button6 resets to an empty string. The menu item shows the group, and
' either button hides it again. The event-type box updates a description label as the user types.
' The tornado-type list sets UserQ.torType using the same codes that the label recognizes.
Option Strict Off
Option Explicit On 


Imports System.Data.OleDb
Imports MapWinGIS
Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim CustomUserQ As String = ""
        ' Both year boxes must be filled. Otherwise only a message appears and nothing is stored
        ' or hidden.
        If txtCustomYearStart.Text <> "" And txtCustomYearEnd.Text <> "" Then

            Dim parsedValue As Double
            ' Each non-empty box must parse as a number in the invariant culture, so "1.5" passes
            ' but "1,5" and "12a" fail. Empty optional boxes skip the check and get default
            ' filters below.
            For Each numericText As String In New String() {txtCustomYearStart.Text, txtCustomYearEnd.Text, txtCustomRemarks.Text, txtCustomDPI.Text, txtCustomDPIMax.Text, txtcustomEventType.Text}
                If numericText <> "" AndAlso Not Double.TryParse(numericText, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, parsedValue) Then
                    MsgBox("Please enter numeric values only")
                    Exit Sub
                End If
            Next

            CustomUserQ = "Select * FROM Tornado WHERE YEAR >= " & txtCustomYearStart.Text & " AND YEAR <= " & txtCustomYearEnd.Text
            If txtCustomRemarks.Text = "" Then
                ' An empty remarks box still adds a filter, keeping only rows with Remarks up to
                ' 5.
                CustomUserQ = CustomUserQ & " AND Remarks <= 5 "
            Else
                CustomUserQ = CustomUserQ & " AND Remarks =" & txtCustomRemarks.Text
            End If
            If txtCustomDPI.Text = "" Then
                ' With no lower DPI limit, any upper DPI value is ignored and only negative DPI
                ' rows are excluded.
                CustomUserQ = CustomUserQ & " AND DPI >= 0 "
            Else
                ' Both DPI limits are inclusive, so 2 and 4 keep DPI 2, 3 and 4. An empty upper box
                ' leaves DPI without an upper limit.
                CustomUserQ = CustomUserQ & " AND DPI >= " & txtCustomDPI.Text
                If txtCustomDPIMax.Text <> "" Then CustomUserQ = CustomUserQ & " AND DPI <= " & txtCustomDPIMax.Text
            End If
            If txtcustomEventType.Text = "" Then
                ' An empty event type keeps every row with a non-negative TORTYPE.
                CustomUserQ = CustomUserQ & " AND TORTYPE >= 0"
            Else
                CustomUserQ = CustomUserQ & " AND TORTYPE = " & txtcustomEventType.Text
            End If
            ' The query is built whether or not the box is ticked, but it is only stored when
            ' ticked. The group hides in both cases.
            If chkUseCustomQ.Checked = True Then
                UserQ.CustomUserQ1 = CustomUserQ
            End If
            grpCustomQ.Visible = False
        Else
            MsgBox("Please specify a start and end date for the query")
        End If

    End Sub
    Private Sub txtcustomEventType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcustomEventType.TextChanged
        ' The text must match exactly, so "01" or " 1" shows "Type not recognized or specified".
        If txtcustomEventType.Text = "1" Then
            lblTypeDesc.Text = "Tornado"
        ElseIf txtcustomEventType.Text = "4" Then
            lblTypeDesc.Text = "Waterspout moving ashore"
        ElseIf txtcustomEventType.Text = "5" Then
            lblTypeDesc.Text = "Tornado moving over large body of water"
        ElseIf txtcustomEventType.Text = "6" Then
            lblTypeDesc.Text = "Hail greater than 3/4 inch in diameter"
        ElseIf txtcustomEventType.Text = "7" Then
            lblTypeDesc.Text = "Winds greater than 50 kts or damaging wind "
        Else
            lblTypeDesc.Text = "Type not recognized or specified"
        End If
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        UserQ.CustomUserQ1 = ""
        grpCustomQ.Visible = False
    End Sub

    Private Sub CustomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomToolStripMenuItem.Click
        grpCustomQ.Visible = True
    End Sub

    Private Sub lstTornadoType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTornadoType.SelectedIndexChanged
        ' List positions 1 to 5 give codes 1, 4, 5, 6 and 7. Position 0, no selection (-1) and any
        ' other index give 0.
        Select Case lstTornadoType.SelectedIndex
            Case 1
                UserQ.torType = 1
            Case 2
                UserQ.torType = 4
            Case 3
                UserQ.torType = 5
            Case 4
                UserQ.torType = 6
            Case 5
                UserQ.torType = 7
            Case Else
                UserQ.torType = 0
        End Select
    End Sub

End Class
