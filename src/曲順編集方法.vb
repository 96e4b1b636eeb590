''' <summary>
''' Help window of the NSF曲順編集 tab, opened by its ヘルプ button. The text is in the designer.
''' </summary>
Public Class 曲順編集方法

End Class
