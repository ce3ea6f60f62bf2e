''' <summary>
''' Offers small file helpers and a hex text codec. fileHay reports whether a file exists at the
''' path; elimina deletes it only when present and returns whether it did. en_Hex appends each
''' character's code as unpadded uppercase hex, so "Az" gives "417A"; de_Hex reads two hex digits at
''' a time, so it inverts en_Hex only while every code lies between 16 and 255.
''' </summary>
Module selrelia
    Public Structure RECT
        Dim Left As Long
        Dim Top As Long
        Dim Right As Long
        Dim Bottom As Long
    End Structure

    Public Function fileHay(qFile) As Boolean
        If System.IO.File.Exists(qFile) = True Then
            Return True
        End If
        Return False
    End Function

    Public Function elimina(qFile) As Boolean
        If System.IO.File.Exists(qFile) = True Then
            System.IO.File.Delete(qFile)
            Return True
        End If
        Return False
    End Function
    Public Function en_Hex(ByVal str As String) As String
        Dim sRes = ""
        For i = 0 To str.Length - 1
            sRes = sRes & Asc(str.Substring(i, 1)).ToString("x").ToUpper
        Next

        Return sRes.Trim
    End Function
    Public Function de_Hex(ByVal HexToStr As String) As String

        Dim sRes As String = ""

        Dim Count As Long
        Dim Hx As String

        For Count = 1 To Len(HexToStr) Step 2

            Hx = Chr(Val("&H" & Mid(HexToStr, Count, 2)))
            sRes = sRes & Hx

        Next

        de_Hex = sRes

    End Function
End Module
