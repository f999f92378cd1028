' Builds a single-selection list on the form from a semicolon-separated text file, one row per
' line, each showing a bold name over a smaller description. When the form loads, LoadItems
' creates a panel and two labels for each line and stores them at the same index in parallel
' arrays, with einträge as the running row count. Every control in a row gets a click handler. The
' handler finds the row by searching its array for the sender by reference, paints the rows white
' and paints the clicked row blue.
Imports System.IO

Public Class AppList

    ''' <summary>
    ''' Bounds of 100 give slots 0 to 100; LoadItems grows them for more rows. All four arrays share
    ''' one index per row.
    ''' </summary>
    Dim panel1(100) As Panel
    Dim names(100) As Label
    Dim description(100) As Label
    Dim cb(100) As CheckBox
    Dim einträge As Single = 0

    Private Sub LoadItems(ByVal kategorie As String)
        ' The file path is built from the executable's directory. Using closes the reader even if
        ' creating a control throws partway through the file.
        Using reader As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "\uss_data\AppList.uss")

            ' Both start non-empty so the While test passes on entry. Items is a late-bound
            ' Object, so Items(0) and Items(1) index the string array returned by Split.
            Dim Items As Object = "test"
            Dim zeile As String = "test"
            While zeile <> ""
                zeile = reader.ReadLine
                ' ReadLine returns Nothing at end of file, and VB's string = treats Nothing as
                ' equal to "". So reading stops at end of file or at the first blank line,
                ' whichever comes first.
                If zeile = "" Then Exit While
                ' A line without ";" gets an empty description; a field after the second is
                ' ignored.
                Items = (zeile & ";").Split(";"c)
                ' This grows the arrays by exactly one slot. With 101 rows already loaded,
                ' einträge is 101, which exceeds UBound 100, so the bounds become 101.
                If einträge > UBound(panel1) Then ReDim Preserve panel1(einträge), names(einträge), description(einträge), cb(einträge)

                panel1(einträge) = New Panel
                Me.Controls.Add(panel1(einträge))
                panel1(einträge).Visible = True
                panel1(einträge).Width = Me.Width
                panel1(einträge).Height = 35
                If einträge = 0 Then
                    panel1(einträge).Location = New Point(0, 0)
                Else
                    ' Rows stack at 35-pixel steps, so the row at index 2 starts at y 70. The
                    ' first branch gives the same result as this formula for index 0.
                    panel1(einträge).Location = New Point(0, einträge * 35)
                End If
                panel1(einträge).BackColor = Color.White

                names(einträge) = New Label
                Me.Controls.Add(names(einträge))
                names(einträge).Visible = True
                names(einträge).Font = New Font("Verdana", 10, FontStyle.Bold, GraphicsUnit.Point)
                names(einträge).Width = Me.Width
                names(einträge).BackColor = Color.White
                names(einträge).Text = Items(0)
                ' The name sits 2 pixels below the row top and the description 15 below. For index
                ' 2, these are y 72 and y 85.
                names(einträge).Location = New Point(5, einträge * 35 + 2)
                ' Controls added later sit behind earlier ones in the z-order, so without this the
                ' label would be hidden under its own panel.
                names(einträge).BringToFront()

                description(einträge) = New Label
                Me.Controls.Add(description(einträge))
                description(einträge).Visible = True
                description(einträge).Font = New Font("Verdana", 8, FontStyle.Regular, GraphicsUnit.Point)
                description(einträge).Width = Me.Width
                description(einträge).BackColor = Color.White
                description(einträge).Text = Items(1)
                description(einträge).Location = New Point(5, einträge * 35 + 15)
                description(einträge).BringToFront()

                ' All three controls of a row select the same row, so a click anywhere on it
                ' highlights it.
                AddHandler panel1(einträge).Click, AddressOf panel1_Click
                AddHandler names(einträge).Click, AddressOf names_Click
                AddHandler description(einträge).Click, AddressOf description_Click

                einträge += 1
            End While
        End Using
    End Sub

    Private Sub AppList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is the only call that fills the list, so the click handlers have nothing to match
        ' until the form has loaded.
        LoadItems("test")
    End Sub

    Private Sub panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim name As Panel = CType(sender, Panel)
        Dim index As Integer = -1
        ' Unfilled slots hold Nothing and never match the sender, so index stays -1 for a control
        ' that is not in the array.
        For i As Integer = LBound(panel1) To UBound(panel1)
            If (panel1(i) Is name) Then
                index = i
                Exit For
            End If
        Next i
        If index > -1 Then
            Try
                ' names.Length is at least 101, so the reset stops with a swallowed exception at the
                ' first unfilled slot; the highlight below still runs.
                For i As Integer = 0 To names.Length - 1
                    panel1(i).BackColor = Color.White
                    names(i).ForeColor = Color.Black
                    names(i).BackColor = Color.White
                    description(i).ForeColor = Color.Black
                    description(i).BackColor = Color.White
                Next
            Catch ex As Exception

            End Try
            ' The highlight is outside the Try, so it runs even when the reset above stops early.
            panel1(index).BackColor = Color.DodgerBlue
            names(index).ForeColor = Color.White
            names(index).BackColor = Color.DodgerBlue
            description(index).ForeColor = Color.White
            description(index).BackColor = Color.DodgerBlue
        End If
    End Sub

    Private Sub names_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim name As Label = CType(sender, Label)
        Dim index As Integer = -1
        For i As Integer = LBound(names) To UBound(names)
            If (names(i) Is name) Then
                index = i
                Exit For
            End If
        Next i
        If index > -1 Then
            Try
                ' The reset covers only the filled rows, 0 to einträge − 1. With einträge 3, it
                ' resets rows 0, 1 and 2.
                For i As Integer = 0 To CInt(einträge) - 1
                    panel1(i).BackColor = Color.White
                    names(i).ForeColor = Color.Black
                    names(i).BackColor = Color.White
                    description(i).ForeColor = Color.Black
                    description(i).BackColor = Color.White
                Next
                ' The highlight is inside the Try, so if the reset throws, the clicked row is not
                ' highlighted.
                panel1(index).BackColor = Color.DodgerBlue
                names(index).ForeColor = Color.White
                names(index).BackColor = Color.DodgerBlue
                description(index).ForeColor = Color.White
                description(index).BackColor = Color.DodgerBlue
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub description_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim name As Label = CType(sender, Label)
        Dim index As Integer = -1
        For i As Integer = LBound(description) To UBound(description)
            If (description(i) Is name) Then
                index = i
                Exit For
            End If
        Next i
        If index > -1 Then
            Try
                ' Clicking the description of row 1 gives index 1. Every loaded row is reset to
                ' black on white, then row 1 turns white on DodgerBlue.
                For i As Integer = 0 To CInt(einträge) - 1
                    panel1(i).BackColor = Color.White
                    names(i).ForeColor = Color.Black
                    names(i).BackColor = Color.White
                    description(i).ForeColor = Color.Black
                    description(i).BackColor = Color.White
                Next
                panel1(index).BackColor = Color.DodgerBlue
                names(index).ForeColor = Color.White
                names(index).BackColor = Color.DodgerBlue
                description(index).ForeColor = Color.White
                description(index).BackColor = Color.DodgerBlue
            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
