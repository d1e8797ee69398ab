' Derives a machine-bound code pair from hardware serials read through WMI. getSerialNumber joins
' the baseboard serial and the first disk drive's serial, folds their character codes into a digit
' string with getShortCode, and folds those digits again with getActiveCode. The results go into
' the three public fields, so getSerialNumber has to run before they are read.
Imports System.Security.AccessControl
Imports System.Management
Imports System.Math
Imports System.Security.Permissions
Module Module1
    'Dimension globale Variablen
    Public GesamteSerialNumber, ShortCode, ActiveCode As String

    Private Function getShortCode(ByVal codeCharCode() As Integer) As String
        Dim array_1(), array_2(), array_3() As Double
        Dim shortCode As String = ""
        Dim intCount_array_1, intCount_array_2, intCount_array_3 As Integer
        Dim arrayCharCode As Integer
        Dim i, j, k As Integer
        Dim Temp() As Char, C3 As String
        Dim Temp_2() As Char, C4 As String

        ' The count includes the trailing 0 slot left by getSerialNumber, so the first character
        ' is paired with that 0.
        arrayCharCode = codeCharCode.Length()

        ' Integer assignment rounds halves to even: 7 slots give 3.5, stored as 4, so the middle
        ' element pairs with itself; 5 slots give 2.5, stored as 2.
        intCount_array_1 = arrayCharCode / 2

        ReDim array_1(intCount_array_1 - 1)

        For i = 0 To intCount_array_1 - 1
            ' Each entry is (element from the end + twice the element from the start) to the power
            ' i+1, e.g. first code 65 with the trailing 0 gives (0 + 130)^1 = 130, which the next
            ' step cuts to 30.
            array_1(i) = ((Double.Parse(codeCharCode(arrayCharCode - 1 - i)) + (Double.Parse(codeCharCode(i)) * 2))) ^ (i + 1)
            If array_1(i) > 99 Then
                Temp = array_1(i).ToString.ToCharArray
                C3 = Temp(Temp.Length - 2) + Temp(Temp.Length - 1)
                array_1(i) = Double.Parse(C3)
            End If
        Next
        intCount_array_2 = array_1.Length / 2
        ReDim array_2(intCount_array_2 - 1)
        For j = 0 To intCount_array_2 - 1
            ' Mirrored sums of values up to 99 are not trimmed, so these entries can reach 198.
            array_2(j) = (Double.Parse(array_1(intCount_array_1 - 1 - j)) + (Double.Parse(array_1(j))))
        Next
        intCount_array_3 = array_2.Length / 2
        ReDim array_3(intCount_array_3 - 1)
        For k = 0 To intCount_array_3 - 1
            array_3(k) = (Double.Parse(array_2(intCount_array_2 - 1 - k)) + (Double.Parse(array_2(k))))

            ' Trimmed again to the last two digits, so each value appends one or two digits to
            ' shortCode.
            If array_3(k) > 99 Then
                Temp_2 = array_3(k).ToString.ToCharArray
                C4 = Temp_2(Temp_2.Length - 2) + Temp_2(Temp_2.Length - 1)
                array_3(k) = Double.Parse(C4)
            End If
            shortCode = shortCode & array_3(k).ToString

        Next
        getShortCode = shortCode

    End Function

    Private Function getActiveCode(ByVal codeShortCode As String) As Double
        Dim array_1(), array_2() As Double
        Dim active As String = ""
        Dim intCount_array_1, intCount_array_2 As Integer
        Dim i, j As Integer
        Dim Temp() As Char, C3 As String
        Dim arraySerialNumber() As Char

        ' The characters here are digits, so Double.Parse yields each digit's value, not a
        ' character code.
        arraySerialNumber = codeShortCode.ToCharArray
        intCount_array_1 = arraySerialNumber.Length()

        ' Same half-rounding as in getShortCode; with fewer than three digits array_2 stays empty
        ' and Double.Parse of the empty text throws.
        intCount_array_1 = intCount_array_1 / 2

        ReDim array_1(intCount_array_1 - 1)

        For i = 0 To intCount_array_1 - 1
            ' Example: first digit 1 and last digit 5 give (5 + 2)^1 = 7 for i = 0.
            array_1(i) = ((Double.Parse(arraySerialNumber(arraySerialNumber.Length - 1 - i)) + (Double.Parse(arraySerialNumber(i)) * 2))) ^ (i + 1)
            If array_1(i) > 99 Then
                Temp = array_1(i).ToString.ToCharArray
                C3 = Temp(Temp.Length - 2) + Temp(Temp.Length - 1)
                array_1(i) = Double.Parse(C3)
            End If
        Next
        intCount_array_2 = array_1.Length / 2
        ReDim array_2(intCount_array_2 - 1)
        For j = 0 To intCount_array_2 - 1
            array_2(j) = (Double.Parse(array_1(array_1.Length - 1 - j)) + (Double.Parse(array_1(j))))

            ' Sums are appended untrimmed, so each adds up to three digits.
            active = active & array_2(j).ToString

        Next

        getActiveCode = Double.Parse(active.ToString)

    End Function

    Public Sub getSerialNumber()
        Dim codeChar() As Char
        Dim codeCharCode() As Integer
        Dim intCountGesamteSerialNumber As Integer
        Dim j As Integer
        Dim activeNumber As Double
        ' The '/' separator (code 47) is folded like any other character.
        GesamteSerialNumber = getBoardSerialNumber() + "/" + getDiskDriveSerialNumber()
        ReDim codeChar(GesamteSerialNumber.ToCharArray.Length)
        codeChar = GesamteSerialNumber.ToCharArray()
        ' This makes one slot more than there are characters; the extra slot stays 0 and takes
        ' part in getShortCode's pairing.
        ReDim codeCharCode(codeChar.Length)
        intCountGesamteSerialNumber = codeChar.Length - 1
        For j = 0 To intCountGesamteSerialNumber
            codeCharCode(j) = Asc(codeChar(j))
        Next
        ShortCode = getShortCode(codeCharCode)

        activeNumber = getActiveCode(ShortCode)
        ActiveCode = activeNumber.ToString


    End Sub

#Region "Methods For DiskDrive"

    Friend Function getProcessorId() As String
        Dim sRet As String = String.Empty
        Dim oQuery As New SelectQuery("Win32_processor")
        Dim oSearch As New ManagementObjectSearcher(oQuery)
        Dim oMgmt As ManagementObject
        For Each oMgmt In oSearch.Get()
            ' Concatenates the values of all instances without a separator; with no instances the
            ' result is an empty string.
            sRet += oMgmt("processorId").ToString
        Next
        Return sRet
    End Function

    Friend Function getBoardSerialNumber() As String
        Dim sRet As String = String.Empty
        Dim oQuery As New SelectQuery("Win32_BaseBoard")
        Dim oSearch As New ManagementObjectSearcher(oQuery)
        Dim oMgmt As ManagementObject
        For Each oMgmt In oSearch.Get()
            sRet += oMgmt("SerialNumber").ToString
        Next
        Return sRet
    End Function

    Friend Function getDiskDriveSerialNumber() As String
        Dim sRet As String = String.Empty
        Dim oQuery As New SelectQuery("Win32_DiskDrive")
        Dim oSearch As New ManagementObjectSearcher(oQuery)
        Dim oMgmt As ManagementObject
        For Each oMgmt In oSearch.Get()
            sRet += oMgmt("SerialNumber").ToString
            ' Only the first drive WMI returns is used, so the result follows WMI's listing order.
            Exit For
        Next
        Return sRet
    End Function
#End Region

End Module
