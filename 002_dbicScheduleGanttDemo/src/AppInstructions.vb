''' <summary>
''' The instructions dialog: hosts UCAppInstructions, which shows Overview.rtf.
''' </summary>
Public Class AppInstructions
End Class
