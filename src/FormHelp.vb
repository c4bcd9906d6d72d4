''' <summary>
''' Builds the about text when the form loads: the version from Application.ProductVersion, fixed
''' notices, and then a license line chosen from the shared values demoversion, preregistered and
''' licensecode, which must already be set by then. The two links open web pages and close the form,
''' or beep and leave it open if the launch fails. ButtonClose just closes the form.
''' </summary>
Public Class FormHelp

    Private Sub FormHelp_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Dim info As String

        Try

            info = "Obvodor Image Viewer " & vbCrLf & "Version " & Application.ProductVersion
            info = info & vbCrLf & vbCrLf & "Copyright 2003-2016 Daldanor Inc.  All Rights Reserved.  "
            info = info & "Obvodor is a trademark of Daldanor Inc. "
            info = info & vbCrLf & vbCrLf
            info = info & "Program uses parts of Bit Miracle: Copyright (c) 2008-2011, Bit Miracle, All rights reserved.  "
            info = info & "Program uses Tesseract for OCR options.  See  Copyright and License Notices in user guide."
            info = info & vbCrLf & vbCrLf
            info = info & "Supplied AS IS without any warranties or liabilities."

            info = info & vbCrLf & vbCrLf & "Always safely back up all image files before you modify and/or overwrite them.  "
            info = info & "Some features and options may be disabled in the trial version."

            ' With this inner Try, an exception in the license checks still lets the text built so
            ' far reach TextBox1.
            Try

                If demoversion = False Then
                    ' A preregistered name longer than 3 characters wins over any license code.
                    If preregistered.Length > 3 Then
                        info = info & vbCrLf & vbCrLf & "License: " & preregistered
                    Else
                        If licensecode <> "" Then
                            ' A 16- to 29-character code shows only what follows its first 15
                            ' characters, so a 20-character code shows its last 5. Codes longer
                            ' than 30 are shown whole. Codes of exactly 30, or of 1 to 15
                            ' characters, add no license line.
                            If licensecode.Length > 15 And licensecode.Length < 30 Then
                                info = info & vbCrLf & vbCrLf & "License: " & licensecode.Substring(15)
                            ElseIf licensecode.Length > 30 Then
                                info = info & vbCrLf & vbCrLf & "License: " & licensecode
                            End If
                        Else
                            ' On a full version, an empty code is reported the same way as the
                            ' trial.
                            info = info & vbCrLf & vbCrLf & "Limited Trial Version"
                        End If
                    End If
                Else
                    info = info & vbCrLf & vbCrLf & "Limited Trial Version"
                End If

            Catch ex As Exception

            End Try

            ' If anything above throws, the outer Catch does nothing and TextBox1 is left
            ' unchanged.
            TextBox1.Text = info

        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim p As New Process
            p.StartInfo.FileName = "http://www.daldanor.example"
            p.Start()
            p.Close()
            Me.Close()

        Catch ex As Exception
            ' Unlike FormDemo, a failed launch here only beeps.
            Beep()
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonUpdates_Click(sender As System.Object, e As System.EventArgs) Handles ButtonUpdates.Click
        Try
            Dim p As New Process
            p.StartInfo.FileName = "http://daldanor.example/updates/obvodor.html"
            p.Start()
            p.Close()
            Me.Close()

        Catch ex As Exception
            Beep()
        End Try
    End Sub
End Class
