''' <summary>
''' 軟體版本 (mod_DrawStar1.SoftFunction 的型別)：0 試用到期，1 試用中，2 入門版，3 標準版，4 專業版。
''' 放在全域命名空間，SoftFunction.ClassicEdition 這類寫法才會取到列舉成員。
''' </summary>
Public Enum SoftFunction As Short
    WhoeEditionExpiredDate = 0
    WhoeEdition = 1
    LassSophisticatedEdition = 2
    ClassicEdition = 3
    ProfessionalEdition = 4
End Enum
