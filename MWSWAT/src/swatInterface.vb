Public Class swatInterface
    'main window of the plug-in: the user chooses the project here

    Private Sub ProjectButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ProjectButton.Click
        Using dialog As New SaveFileDialog()
            dialog.Title = "Choose project"
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                mPublics.prjPath = IO.Path.GetDirectoryName(dialog.FileName)
                mPublics.prjName = IO.Path.GetFileNameWithoutExtension(dialog.FileName)
                ProjectLabel.Text = "Project: " & dialog.FileName
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Writes prjPath/prjName.cfg: a "name=value" line for each variable of mPublics' "Used for
    ''' reload" and "Check flags" regions, in their order. With no project chosen it writes nothing.
    ''' </summary>
    Public Sub write_cfg()
        If String.IsNullOrEmpty(mPublics.prjName) Then Return
        ' Reflection gives the module's fields in their declaration order, and the two regions
        ' run from datalayergrouphandle to SWATHasRun.
        Dim fields As New List(Of Reflection.FieldInfo)(GetType(mPublics).GetFields())
        Dim first As Integer = fields.FindIndex(Function(field) field.Name = "datalayergrouphandle")
        Dim last As Integer = fields.FindIndex(Function(field) field.Name = "SWATHasRun")
        Using writer As New IO.StreamWriter(IO.Path.Combine(mPublics.prjPath, mPublics.prjName & ".cfg"))
            For Each field As Reflection.FieldInfo In fields.GetRange(first, last - first + 1)
                writer.WriteLine(field.Name & "=" & Convert.ToString(field.GetValue(Nothing), Globalization.CultureInfo.InvariantCulture))
            Next
        End Using
    End Sub
End Class
