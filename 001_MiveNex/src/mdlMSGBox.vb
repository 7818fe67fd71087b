' Returns message text for a code from the English or Farsi resource set, picked by language name.
' Any other language, or an error, gives an empty string, while an unknown code gives Nothing from
' GetString.
Option Compare Text
Option Strict Off
Option Explicit On

Imports MiveNex.My.Resources

Module mdlMSGBox
    Public Function GetMsgByCode_Lang(ByVal msgCode As String, ByVal msglang As String) As String
        Try

            If msglang = "English" Then
                GetMsgByCode_Lang = _
                        RsrcMSGBOXEng.ResourceManager.GetString(msgCode)
            ElseIf (msglang = "فارسی") Then
                GetMsgByCode_Lang = RsrcMSGBOXFarsi.ResourceManager.GetString(msgCode)
            Else
                GetMsgByCode_Lang = ""
            End If

        Catch ex As Exception
            GetMsgByCode_Lang = ""
        End Try

    End Function
End Module
