' Reads, writes and removes INI entries through the Win32 profile functions in kernel32. Each
' public routine resolves the target file the same way, makes one native call and catches any
' exception. Save and get report failure through their return values, while the two delete
' routines send exceptions to Common.DisplayMessage. The module also holds two public fields that
' the rest of the program can reach without qualification.
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Helpers for the program's INI settings. An empty IniFileName means BravaZo.ini in the
''' application base directory.
''' </summary>
Module INI
    Public blnReprocess As Boolean
    Public strAppType As String

    ''' <summary>
    ''' Auto marshals the strings as Unicode on current Windows. The function copies the value, or
    ''' lpDefault when the key is absent, into the buffer and returns the number of characters
    ''' copied, not counting the terminating null.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Returns nonzero on success. A null key removes the whole section, and a null value removes
    ''' just that key.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" (ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Returns True only when the native call reports success; the file, section or key is created
    ''' if it is missing.
    ''' </summary>
    Public Function ProfileSaveItem(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpValue As String, Optional ByVal IniFileName As String = "") As Boolean
        Try
            Dim filepath As String
            If IniFileName = "" Then
                filepath = System.AppDomain.CurrentDomain.BaseDirectory + "BravaZo.ini"
            Else
                filepath = IniFileName
            End If
            ProfileSaveItem = WritePrivateProfileString(lpSectionName, lpKeyName, lpValue, filepath) <> 0
        Catch ex As Exception
            ' Every exception becomes False, so callers can't tell a thrown error from a failed
            ' write.
            ProfileSaveItem = False
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored value, or defaultValue when the key is missing. An empty result comes
    ''' back as a single space instead.
    ''' </summary>
    Public Function ProfileGetItem(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal defaultValue As String, Optional ByVal IniFileName As String = "") As String
        Try
            Dim filepath As String
            If IniFileName = "" Then
                filepath = System.AppDomain.CurrentDomain.BaseDirectory + "BravaZo.ini"
            Else
                filepath = IniFileName
            End If
            Dim len As Integer
            ' The capacity of 500 includes the terminating null, so a longer value is cut to its
            ' first 499 characters.
            Dim sb As New StringBuilder(500)
            len = GetPrivateProfileString(lpSectionName, lpKeyName, defaultValue, sb, sb.Capacity, filepath)
            If len <> 0 Then
                ProfileGetItem = Left(sb.ToString(), len)
            Else
                ' For example, a missing key with defaultValue "" copies nothing, so len is 0 and
                ' the caller gets " " rather than "".
                ProfileGetItem = " "
            End If
        Catch ex As Exception
            ProfileGetItem = " "
        End Try
    End Function

    ''' <summary>
    ''' Passing Nothing as the value makes the native call remove the key. Its return value is not
    ''' checked, so a failed delete goes unreported.
    ''' </summary>
    Public Sub ProfileDeleteItem(ByVal lpSectionName As String, ByVal lpKeyName As String, Optional ByVal IniFileName As String = "")
        Try
            Dim filepath As String
            If IniFileName = "" Then
                filepath = System.AppDomain.CurrentDomain.BaseDirectory + "BravaZo.ini"
            Else
                filepath = IniFileName
            End If
            Dim ret As Integer
            Dim lpString As String = Nothing
            ret = WritePrivateProfileString(lpSectionName, lpKeyName, lpString, filepath)
        Catch ex As Exception
            ' For this module the message reads "INI-ProfileDeleteItem :" followed by the
            ' exception text.
            BravaZo.Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Passing Nothing for both key and value removes the section together with all of its keys.
    ''' </summary>
    Public Sub ProfileDeleteSection(ByVal lpSectionName As String, Optional ByVal IniFileName As String = "")
        Try
            Dim filepath As String
            If IniFileName = "" Then
                filepath = System.AppDomain.CurrentDomain.BaseDirectory + "BravaZo.ini"
            Else
                filepath = IniFileName
            End If
            Dim ret As Integer
            Dim lpKey As String = Nothing
            Dim lpvalue As String = Nothing

            ret = WritePrivateProfileString(lpSectionName, lpKey, lpvalue, filepath)
        Catch ex As Exception
            BravaZo.Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
End Module
