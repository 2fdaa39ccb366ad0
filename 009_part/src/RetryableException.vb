''' <summary>
''' Целеустановка:  Класс абстрактного исключения собственного приложения
''' </summary>
Public Class RetryableException
    Inherits Exception
    Public Property CanRetry() As Boolean
End Class
