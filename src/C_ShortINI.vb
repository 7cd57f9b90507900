' Reads and writes INI settings through the Win32 GetPrivateProfileStringA and
' WritePrivateProfileStringA calls. C_CreateMyINIfolder must run first, after MsgBoxTitle is set:
' it creates the settings folder on the root of the program's drive, names the main file after
' MsgBoxTitle and the form-position file, and checks that the file can be written. The get and put
' families differ only in what they default: K variants use INI_File and INI_Sect, SK variants use
' INI_File with a given section, and FSK variants take the file too. "¬" is the shared marker: put
' turns it into Nothing, and a get result of "¬" aborts as a missing key.
Option Explicit On
Module C_ShortINI
  Public MsgBoxTitle As String
  Public MyINIfolder As String = "" 'eg c:\folder
  Public INI_Sect As String 'set in the .vb file
  ''' <summary>
  ''' Last API return value, untyped; after GetINI it is the number of characters copied.
  ''' </summary>
  Dim OK
  '---------------------------------------------------

  Dim MyLocINI As String
  ''' <summary>
  ''' Path of the main settings file, built by C_CreateMyINIfolder.
  ''' </summary>
  Public INI_File As String
  '-----------------------------------------------------------------------------------

  'Strings that are only read go as plain strings: under Mono, VB's writable string buffer fails on
  'Nothing (delete) and on characters beyond ASCII such as "¬"
  'Reads INI and returns data; used only by functions in C_ShortINI
  Declare Ansi Function GetINI Lib "kernel32" Alias "GetPrivateProfileStringA" _
    (<MarshalAs(UnmanagedType.LPStr)> ByVal lpApplicationName As String,
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDefault As String,
    ByVal lpReturnedString As String, ByVal nSize As Integer,
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer

  'Writes INI, returns OK=1 if put ok; used only by functions in C_ShortINI
  Declare Ansi Function PutINI Lib "kernel32" Alias "WritePrivateProfileStringA" _
    (<MarshalAs(UnmanagedType.LPStr)> ByVal lpApplicationName As String,
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String,
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer
  '-----------------------------------------------
  Sub C_CreateMyINIfolder()
    Dim TimeStamp As String
    Dim Sect, Key, Data As String

    ' The first three characters of the startup path are its drive root, such as C:\, so the
    ' folder is created there.
    MyINIfolder = Mid(Application.StartupPath, 1, 3) & "Zenvodor.INI"
    C_Create_Folder(MyINIfolder)
    MyINIfolder = MyINIfolder & "\"
    MyLocINI = MyINIfolder & "FormLocation.INI"

    INI_File = MyINIfolder & MsgBoxTitle & ".ini"

    ' Round trip: the current time is written to [test] and read back, and any difference means
    ' the file can't be written and aborts.
    TimeStamp = Now()
    Sect = "test" : Key = "test"
    C_INIputSK(Sect, Key, TimeStamp)
    Data = C_INIgetSK(Sect, Key, "")
    If Data <> TimeStamp Then C_Abort("Cannot write to " & INI_File)

    ' A missing key reads as 0 and the string is compared numerically with 1, so a new or older
    ' file is deleted and restarted with version 1; later runs find 1 and keep it.
    Sect = "Main" : Key = "INI vsn" : Data = 0
    TimeStamp = C_INIgetSK(Sect, Key, Data)
    If TimeStamp <> 1 Then 'Completely reset INI file
      C_File_Delete(INI_File)
      C_INIputSK(Sect, Key, 1) 'Write something so correct folder is created
    End If
  End Sub
  '-----------------------------------------------------
  Sub C_INIgetFormPosn(ByRef FormAd As Form, ByRef FormID As String)
    Dim Posn() As String = Split(C_INIgetFSK(MyLocINI, "Form Position",
                                            FormID, "200 200"), " ")
    ' Anything other than two space-separated parts falls back to 200, 200; two parts that aren't
    ' numbers make CInt throw.
    If Posn.Length <> 2 Then
      FormAd.SetDesktopLocation(200, 200) : Exit Sub
    End If

    FormAd.SetDesktopLocation(CInt(Posn(0)), CInt(Posn(1)))
  End Sub

  Sub C_INIputFormPosn(ByRef FormAd As Form, ByRef FormID As String)
    Dim OK As Int16

    ' Writes "X Y" as read back by C_INIgetFormPosn; it calls PutINI directly, so "¬" gets no
    ' special meaning here.
    OK = PutINI("Form Position", FormID,
                CStr(FormAd.Location.X) & " " & CStr(FormAd.Location.Y), MyLocINI)
  End Sub
  '------------------------------------------------------------------------------------
  Sub C_INIputgetK(ByVal PutGet As String, ByVal Key As String,
                 ByRef Data As String, Optional ByVal DefaultVal As String = "")
    ' Only the exact words "put" and "get" are accepted; for "get", Data is replaced through
    ' ByRef.
    Select Case PutGet
      Case "put" : C_INIputFSK(INI_File, INI_Sect, Key, Data)
      Case "get" : Data = C_INIgetFSK(INI_File, INI_Sect, Key, DefaultVal)
      Case Else : C_Abort("INIputgetK needs 'get','put'. Got " & PutGet)
    End Select
  End Sub

  Sub C_INIputgetSK(ByVal PutGet As String, ByVal Sect As String,
                 ByVal Key As String, ByRef Data As String,
                 Optional ByVal DefaultVal As String = "")
    ' Same dispatch as C_INIputgetK, with the section given by the caller.
    Select Case PutGet
      Case "put" : C_INIputSK(Sect, Key, Data)
      Case "get" : Data = C_INIgetSK(Sect, Key, DefaultVal)
      Case Else : C_Abort("INIputgetSK needs 'get','put'. Got " & PutGet)
    End Select
  End Sub

  Sub C_INIputgetFSK(ByVal PutGet As String, ByVal INIfile As String,
                 ByVal Sect As String, ByVal Key As String,
                 ByRef Data As String, Optional ByVal DefaultVal As String = "")
    ' Same dispatch again, with both file and section given by the caller.
    Select Case PutGet
      Case "put" : C_INIputFSK(INIfile, Sect, Key, Data)
      Case "get" : Data = C_INIgetFSK(INIfile, Sect, Key, DefaultVal)
      Case Else : C_Abort("INIputgetFSK needs 'get','put'. Got " & PutGet)
    End Select
  End Sub
  '----------------------------------------------------------------------------------
  Sub C_INIputK(ByRef Key As String, ByVal Data As String)
    'Use "¬" for no save (=Null)
    If INI_File = Nothing Or INI_Sect = Nothing Or Key = Nothing Then
      ' VB's string = treats "" like Nothing, so an empty file, section or key aborts too.
      ErrNothing("C_INIputSK", INI_File, INI_Sect, Key)
    End If
    ' Key is ByRef, so the caller's variable becomes Nothing as well; a Nothing key makes
    ' WritePrivateProfileString delete the whole section, and Nothing data deletes the key.
    If Key = "¬" Then Key = Nothing
    If Data = "¬" Then Data = Nothing
    OK = PutINI(INI_Sect, Key, Data, INI_File)
  End Sub

  Sub C_INIputSK(ByRef Sect As String, ByRef Key As String, ByVal Data As String)
    'Use "¬" for no save (=Null)
    If INI_File = Nothing Or Sect = Nothing Or Key = Nothing Then
      ErrNothing("C_INIputSK", INI_File, Sect, Key)
    End If
    ' Same "¬" mapping as C_INIputK, here with the caller's section.
    If Key = "¬" Then Key = Nothing
    If Data = "¬" Then Data = Nothing
    OK = PutINI(Sect, Key, Data, INI_File)
  End Sub

  Sub C_INIputFSK(ByRef INIfile As String, ByRef Sect As String, ByRef Key As String,
                  ByVal Data As String)
    'Use "¬" for no save (=Null)
    If INIfile = Nothing Or Sect = Nothing Or Key = Nothing Then
      ErrNothing("C_INIputSK", INIfile, Sect, Key)
    End If
    ' Same "¬" mapping, with the caller's file and section.
    If Key = "¬" Then Key = Nothing
    If Data = "¬" Then Data = Nothing
    OK = PutINI(Sect, Key, Data, INIfile)
  End Sub

  Private Sub ErrNothing(ByVal SubName As String, ByRef INIfile As String,
                 ByRef Sect As String, ByRef Key As String)
    ' The placeholders only make the abort message readable, but as ByRef arguments they change
    ' the caller's variables too.
    If INIfile = Nothing Then INIfile = "nothing"
    If Sect = Nothing Then Sect = "nothing"
    If Key = Nothing Then Key = "nothing"
    C_Abort(SubName & " param error: INI=" & INIfile & ", Sect=" & Sect & ", Key=" & Key)
  End Sub
  '----------------------------------------------------------------------------------
  Function C_INIgetK(ByRef Key As String, ByRef DefaultValue As String) As String
    C_INIgetK = C_INIgetFSK(INI_File, INI_Sect, Key, DefaultValue)
  End Function

  Function C_INIgetSK(ByRef Sect As String, ByRef Key As String,
                      ByRef DefaultValue As String) As String
    C_INIgetSK = C_INIgetFSK(INI_File, Sect, Key, DefaultValue)
  End Function

  Function C_INIgetFSK(ByRef INIfile As String, ByRef Sect As String,
                            ByRef Key As String, ByRef DefaultValue As String) As String
    Dim Answer As String
    ' The buffer holds 512 characters, but nSize 256 lets the API fill at most 255 plus its
    ' terminator.
    Dim Value As String : Value = StrDup(512, " ") 'like VB6
    OK = GetINI(Sect, Key, DefaultValue, Value, 256, INIfile)
    ' OK is the count copied, so Left trims the padding.
    Answer = Left(Value, OK)
    ' GetINI already returns the default for a missing key; this also covers a key present with an
    ' empty value.
    If Answer = "" Then Answer = DefaultValue
    ' Passing "¬" as the default makes a key mandatory: when it is missing it reads back "¬" and
    ' aborts.
    If Answer = "¬" Then C_Abort("Error in parameter file '" & INIfile & "' :" & vbCr _
      & "Section '" & Sect & "', key '" & Key & "' missing.")
    Return Answer
  End Function
End Module
