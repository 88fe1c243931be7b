' The question before the end-of-day mail (Module1.AskMsgBoxEmail): the message form as it is.
Public Class FormWarningEmail
    Inherits FormWarning
End Class
