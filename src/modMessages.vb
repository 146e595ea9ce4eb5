''' <summary>
''' The message box styles and the quote mark that frmMain uses. The form is Hebrew and right
''' to left, so its message boxes are too.
''' </summary>
Module modMessages
    Public Const הודעה As MsgBoxStyle = MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.MsgBoxRtlReading
    Public Const תקלה As MsgBoxStyle = MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.MsgBoxRtlReading
    Public Const שאלה As MsgBoxStyle = MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.MsgBoxRtlReading
    Public Const גרשיים As String = """"
End Module
