Namespace DrawMarker
''' <summary>
''' 序號與試用資料的檢查。
''' CheckSerno 是原廠的序號規則，這份原始碼沒有它：此處為授權伺服器的替代品，一律拒絕。
''' TestDecoding 是 mainModule.TestEncoding 的反向；沒有值或無法解開時傳回 ""。
''' </summary>
Module ServerInfo
    Public Function CheckSerno(ByVal SerNo As String) As Boolean
        Return False
    End Function

    Public Function TestDecoding(ByVal SoftNo As String, ByVal PassWord As String) As String
        ' Any failure in decoding becomes an empty string instead of an exception, for example
        ' malformed Base64 or a password that produces bad padding.
        Try
            ' The password serves as the key, so the same password must be used when the text is
            ' encoded.
            Return New Simple3Des(PassWord).DecryptData(SoftNo)
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
End Namespace
