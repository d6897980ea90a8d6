''' <summary>
''' SaveFormの表示モード（セーブ→0、ロード→1）
''' </summary>
Public Enum LabelShowMode As Short
    Save_Mode = 0
    Load_Mode = 1
End Enum
