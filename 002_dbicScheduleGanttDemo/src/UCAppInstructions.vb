''' <summary>
''' Loads the help text from the rich-text file beside the program into the notes box when the
''' control loads.
''' </summary>
Public Class UCAppInstructions

    Private Sub UCAppInstructions_Load(sender As Object, e As EventArgs) Handles Me.Load
        RichTextBoxNotes.LoadFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Overview.rtf"))
    End Sub
End Class
