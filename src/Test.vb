' Lets the user pick an icon, either an .ico file or an indexed icon inside another file, then
' loads it, splits it into its images and writes the loaded icon to Test.ico beside the
' executable.
Imports IconExtractor

Public Class Test

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If IconPickerDialog1.ShowDialog(Me.Owner) = DialogResult.OK Then
            Dim appIcon As Icon = Nothing
            Dim iconArr() As Icon = Nothing

            Try

                ' The extension is lower-cased first, so "APP.ICO" also loads directly; any other
                ' file goes through the extractor with the picked index.
                If IO.Path.GetExtension(IconPickerDialog1.Filename).ToLower() = ".ico" Then

                    ' Simply load the Icon
                    appIcon = New Icon(IconPickerDialog1.Filename)

                Else

                    Using extractor As New IconExtractor.IconExtractor(IconPickerDialog1.Filename)
                        appIcon = extractor.GetIcon(IconPickerDialog1.IconIndex)
                    End Using

                End If

                ' Split icon into its compoents - place in Array
                iconArr = IconExtractor.IconExtractor.SplitIcon(appIcon)


            Catch ex As Exception
                ' Any load or split failure is reported here and ends the handler, so Test.ico is
                ' written only after success.
                MessageBox.Show(ex.Message, "IconExtractor Demo - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            With appIcon

                ' FileMode.Create overwrites an existing Test.ico on every run.
                Dim fs As New IO.FileStream(Application.StartupPath + "\Test.ico", IO.FileMode.Create, IO.FileAccess.ReadWrite)
                .Save(fs)
                fs.Flush()
                fs.Close()

            End With

        End If
    End Sub
End Class
