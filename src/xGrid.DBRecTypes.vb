Partial Public Class xGrid
    ''' <summary>
    ''' Passed as RecType to SetTableStyle and the style load and save routines to choose which
    ''' stored style record they address.
    ''' </summary>
    Public Enum xGridDBRecTypes
        Normal = 1      '保存当前样式记录
        DefaultRec = 2  '保存默认样式记录
        Temp = 3 '保存临时样式记录
    End Enum
End Class
