''' <summary>
''' Public module fields shared program-wide, including a preview flag and page range.
''' </summary>
Module Module6
    Public 許容放流量 As Single                 '許容放流量
    Public 計算打切時間 As Int16                  '計算打切時間 2015/05/01
    Public PreviewCallflg As Boolean = False
    Public PreviewFromPage As Integer
    Public PreviewToPage As Integer
End Module
