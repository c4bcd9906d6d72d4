' Sets the markup form's tool radio button from a stored tool name, and hit-tests a point against
' the markup regions. mHit collects up to three markup indices whose regions contain the point,
' then uses the shared lasthit field to cycle through overlapping markups on repeated clicks. It
' records the chosen index in currentitem. Both functions report failure by beeping and writing an
' error code to the status label instead of throwing.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports BitMiracle.LibTiff.Classic
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the tool name at index mCount of mOptions and checks the matching radio button on
    ''' frmMarkup; returns False for an unrecognised name or when any exception occurs.
    ''' </summary>
    Public Function mSelectoption() As Boolean  'sets the radiobutton for the selected tool

        Try
            Select Case mOptions(mCount)
                Case "redact"
                    frmMarkup.RadioButtonOptions1.Checked = True
                Case "highlight"
                    frmMarkup.RadioButtonOptions2.Checked = True
                Case "outline"
                    frmMarkup.RadioButtonOptions3.Checked = True
                Case "line"
                    frmMarkup.RadioButtonOptions4.Checked = True
                Case "path"
                    frmMarkup.RadioButtonOptions5.Checked = True
                Case "text"
                    frmMarkup.RadioButtonOptions6.Checked = True
                Case "freehand"
                    frmMarkup.RadioButtonOptions7.Checked = True
                Case "image"
                    frmMarkup.RadioButtonOptions8.Checked = True
                Case "barcode"
                    frmMarkup.RadioButtonOptions9.Checked = True
                Case "curved text"
                    frmMarkup.RadioButtonOptions10.Checked = True
                Case Else
                    Return False
            End Select

            Return True
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E157"
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the 1-based index of the markup under (ex, ey), or 0 when nothing is hit or too many
    ''' markups overlap.
    ''' </summary>
    Public Function mHit(ByVal ex As Integer, ByVal ey As Integer) As Integer
        Try

            Dim count As Integer = 1

            ' The ReDim resets every slot to 0, and 0 is what marks an empty slot below; hits are
            ' stored from slot 1, so slot 0 stays unused.
            ReDim markuphits(9)
            For i As Integer = 1 To mCount
                Try
                    ' Markups that fail mvalidate are skipped, and an exception for one markup is
                    ' swallowed so the scan continues with the next index.
                    If mvalidate(i) = True Then
                        If mRegions(i).IsVisible(CSng(ex), CSng(ey)) Then

                            markuphits(count) = i
                            count = count + 1
                        End If
                    Else
                    End If
                Catch ex3 As Exception
                End Try
            Next i

            ' With no hit, the resize and adjust windows are hidden and the function ends,
            ' returning its default value of 0.
            If markuphits(1) = 0 Then
                frmresize.Hide()
                frmAdj.Visible = False

                Exit Function
            ElseIf markuphits(1) > 0 And markuphits(2) = 0 Then
                currentitem = markuphits(1)
                Application.DoEvents()
                Return markuphits(1)
            ElseIf markuphits(2) > 0 And markuphits(3) = 0 Then
                ' With two overlapping hits, clicks alternate: if lasthit is 1 the second is
                ' returned, otherwise the first. Starting from lasthit 0, this gives first,
                ' second, first.
                If lasthit = 1 Then
                    currentitem = markuphits(2)
                    lasthit = 2
                    Application.DoEvents()
                    Return markuphits(2)
                Else
                    currentitem = markuphits(1)
                    lasthit = 1
                    Application.DoEvents()
                    Return markuphits(1)
                End If
            ElseIf markuphits(3) > 0 And markuphits(4) = 0 Then

                ' With three hits, lasthit steps 1 to 2 to 3. Any other value, including 3, wraps
                ' back to the first hit.
                If lasthit = 1 Then
                    currentitem = markuphits(2)
                    lasthit = 2
                    Application.DoEvents()
                    Return markuphits(2)
                ElseIf lasthit = 2 Then
                    currentitem = markuphits(3)
                    lasthit = 3
                    Application.DoEvents()
                    Return markuphits(3)
                Else
                    currentitem = markuphits(1)
                    lasthit = 1
                    Application.DoEvents()
                    Return markuphits(1)
                End If

            Else

                ' Four or more hits show this message, and the function returns 0 without changing
                ' currentitem or lasthit.
                MessageBox.Show("There are too many layers of objects.  Please unpack the items.", "Items", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If

        Catch ex2 As Exception
            ' An exception outside the per-markup loop sets status code E158 and returns 0.
            Beep()
            ToolStripStatusLabelError.Text = "E158"
            Return 0
        End Try
    End Function

End Class  'end of main class
