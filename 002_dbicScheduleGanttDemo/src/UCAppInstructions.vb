''' <summary>
''' Loads the help text from the rich-text file into the notes box when the control loads.
''' </summary>
Public Class UCAppInstructions

    Private Sub UCAppInstructions_Load(sender As Object, e As EventArgs) Handles Me.Load
        RichTextBoxNotes.LoadFile("Overview.rtf")
    End Sub
End Class
