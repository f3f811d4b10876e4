''' <summary>
''' Holds four module-level String variables visible to any code in the project.
''' </summary>
Module Module1
    ''' <summary>
    ''' In VB.NET, the single As String clause types all four names as String.
    ''' </summary>
    Public 系统日期, 系统时间, 判断, 密码 As String
End Module
