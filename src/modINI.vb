Module modINI

    'Mat : Mengisi file INI, Jika namaParam belum ada, maka akan dibuatkan. Jika sdh ada akan ditimpa oleh value yg baru.
    'Inp : Val parameter, val section, val paramname, val paramval
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" _
    Alias "WritePrivateProfileStringW" _
    (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpString As String, _
    ByVal lpFileName As String) _
    As Integer

    'Membaca INFORMASI yg diambil dari [sectionName] dan namaParam file INI
    'Input : cFilename, namaSection, namaParam, default value
    'Hasil : ada/nilai dari namaParam | default value
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" _
    Alias "GetPrivateProfileStringW" _
    (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) _
    As Integer

    'Menulis parameter baru pada file INI
    Public Sub writeIni(ByVal iniFileName As String, ByVal Section As String, ByVal ParamName As String, ByVal ParamVal As String)
        ' The result is ignored, so a failed write goes unnoticed. By the Win32 rules, a Nothing
        ' ParamName removes the whole section and a Nothing ParamVal removes the key.
        WritePrivateProfileString(Section, ParamName, ParamVal, iniFileName)

    End Sub

    'Membaca parameter INI
    Public Function ReadIni(ByVal IniFileName As String, ByVal Section As String, ByVal ParamName As String, ByVal ParamDefault As String) As String
        ' The buffer holds 1024 characters, so longer values come back cut short.
        Dim tmpString As String = Space(1024)
        ' If the key or file is missing, ParamDefault is copied into the buffer instead.
        Dim l As Long = GetPrivateProfileString(Section, ParamName, ParamDefault, tmpString, Len(tmpString), IniFileName)
        ' l is the number of characters copied, so the space padding is dropped.
        ReadIni = Microsoft.VisualBasic.Left$(tmpString, l)

    End Function

End Module
