''' <summary>
''' マスタ検索の共通定義。
''' </summary>
Public Module FK02

    ''' <summary>使用区分（SIYO_KBN）による絞り込み。</summary>
    Public Enum FK02Siyokbn
        ''' <summary>SIYO_KBN を条件にしない。</summary>
        SiyoAll
    End Enum

End Module
