'What btnSearch_Click hands to the background worker for one search
Public Class ClsSearchArgs
    Public Property SearchExpression As String
    Public Property SearchLocation As String
    Public Property UseRegEx As Boolean
End Class
