Imports System.Runtime.InteropServices

Module mdlGetSpecialFolder

    ''' <summary>
    ''' This is the ANSI entry point. strPath must already be MAX_PATH characters long, because the
    ''' function writes the path into it.
    ''' </summary>
    Private Declare Function SHGetFolderPath Lib "shfolder" Alias "SHGetFolderPathA" (ByVal hWndOwner As Int32, _
       ByVal Folder As Int32, ByVal hToken As Int32, _
       ByVal Flags As Int32, ByVal strPath As String) As Int32
    '
    ' This constant is ORed with the folder id (CSIDL_?) to specify
    ' that the folder should be created if it does not already exist:
    '
    Const CSIDL_FLAG_DONT_VERIFY As Int32 = &H4000   ' Combine with CSIDL_ value to 
    ' insure non-verified 
    ' There is no need to set this
    ' value. It is merely for 
    ' completeness
    Const CSIDL_FLAG_CREATE As Int32 = &H8000&       ' Combine with CSIDL_ value to 
    ' insure non-verified 
    ' creation of the folder
    Const CSIDL_FLAG_MASK As Int32 = &HFF00&         ' Mask for all possible flag
    ' values
    '
    ' These constants are passed as the Flags parameter of SHGetFolderPath
    Const SHGFP_TYPE_CURRENT As Int32 = &H0
    Const SHGFP_TYPE_DEFAULT As Int32 = &H1
    '
    ' This constant is used to specify the number of characters to
    ' allocate for the return value.
    '
    Const MAX_PATH As Int32 = 260
    '
    ' This return value in ShlObj.h
    '
    Const S_OK As Int32 = &H0
    Const S_FALSE As Int32 = &H1
    Const E_INVALIDARG As Int32 = &H80070057

    ''' <summary>
    ''' All values are below &amp;H100, so they never overlap the flag bits in CSIDL_FLAG_MASK. Gaps
    ''' such as &amp;HC, &amp;HF and &amp;H1D have no member.
    ''' </summary>
    Public Enum CSIDLS As Int32
        CSIDL_DESKTOP = &H0                  ' The desktop (Explorer namespace 
        ' root)
        CSIDL_INTERNET = &H1                  ' Internet Explorer icon on the 
        ' desktop
        CSIDL_PROGRAMS = &H2                  ' Start Menu\Programs
        CSIDL_CONTROLS = &H3                  ' My Computer\Control Panel
        CSIDL_PRINTERS = &H4                  ' My computer\Printers
        CSIDL_PERSONAL = &H5                  ' My documents
        CSIDL_FAVORITES = &H6                  ' ??\Favorites
        CSIDL_STARTUP = &H7                  ' Start  Menu\Programs\Startup
        CSIDL_RECENT = &H8                  ' ??\Recent
        CSIDL_SENDTO = &H9                  ' ??\SentTo
        CSIDL_BITBUCKET = &HA                  ' ??\Recycle Bin
        CSIDL_STARTMENU = &HB                  ' ??\Start Menu
        ' ? = &HC
        CSIDL_MYMUSIC = &HD                  ' My Music folder
        CSIDL_MYVIDEO = &HE                 ' My Videos folder
        ' ? = &HF
        CSIDL_DESKTOPDIRECTORY = &H10                  ' Desktop
        CSIDL_DRIVES = &H11                 ' My Computer
        CSIDL_NETWORK = &H12                 ' Network Neighborhood 
        ' (My Network Places)
        CSIDL_NETHOOD = &H13                 ' ??\nethood
        CSIDL_FONTS = &H14                 ' windows\fonts
        CSIDL_TEMPLATES = &H15
        CSIDL_COMMON_STARTMENU = &H16                  ' All Users\Start Menu
        CSIDL_COMMON_PROGRAMS = &H17                 ' All Users\Programs
        CSIDL_COMMON_STARTUP = &H18                ' All Users\Startup
        CSIDL_COMMON_DESKTOPDIRECTORY = &H19                 ' All Users\Desktop
        CSIDL_APPDATA = &H1A                ' Application Data, new for Win2K
        CSIDL_PRINTHOOD = &H1B                 ' ??\PrintHood
        CSIDL_LOCAL_APPDATA = &H1C                ' non roaming, 
        ' user\Local Settings\Application Data
        ' ? = &H1D
        CSIDL_COMMON_FAVORITES = &H1F
        CSIDL_INTERNET_CACHE = &H20
        CSIDL_COOKIES = &H21
        CSIDL_HISTORY = &H22
        CSIDL_COMMON_APPDATA = &H23                ' All users\Application Data
        CSIDL_WINDOWS = &H24                ' GetWindowsDirectory()
        CSIDL_SYSTEM = &H25                ' GetSystemDirectory()
        CSIDL_PROGRAM_FILES = &H26                ' C:\Program Files
        CSIDL_MYPICTURES = &H27                ' My Pictures folder
        CSIDL_PROFILE = &H28                ' USERPROFILE
        CSIDL_SYSTEMX86 = &H29                ' x86 system directory on RISC
        CSIDL_PROGRAM_FILES_COMMON = &H2B                ' C:\Program Files\Common Files
        CSIDL_COMMON_TEMPLATES = &H2D                ' All Users\Templates
        CSIDL_COMMON_DOCUMENTS = &H2E                ' All Users\Documents
        CSIDL_COMMON_ADMINTOOLS = &H2F                ' All Users\Start Menu\Programs\Administrative Tools
        CSIDL_ADMINTOOLS = &H30                 ' \Start Menu\Programs\Administrative Tools
    End Enum

    ''' <summary>
    ''' The result is Nothing unless the call returns S_OK. The S_FALSE and E_INVALIDARG cases leave
    ''' it unset.
    ''' </summary>
    Public Function GetSpecialFolder(ByVal CSIDL As CSIDLS, _
       Optional ByVal Create As Boolean = False, _
       Optional ByVal Verify As Boolean = False) As String

        Dim strPath As String
        Dim lRes As Int32
        Dim lCSIDL As Int32

        ' Pad out the string to allow for a MAX_PATH length string to 
        ' be returned
        strPath = Space(MAX_PATH)

        ' Check If the Call should create a directory if it does not 
        ' exist
        lCSIDL = CSIDL

        ' Create adds &H8000, so CSIDL_APPDATA &H1A becomes &H801A.
        If Create = True Then lCSIDL = lCSIDL Or CSIDL_FLAG_CREATE
        ' By default DONT_VERIFY (&H4000) is added, so a path is returned even if the folder is
        ' missing. For example, &H1A becomes &H401A, and with Create as well it becomes &HC01A.
        If Verify = False Then lCSIDL = lCSIDL Or CSIDL_FLAG_DONT_VERIFY

            ' Owner 0 and token 0 ask for the current user's folder, and flags 0 is
            ' SHGFP_TYPE_CURRENT.
            lRes = SHGetFolderPath(0, lCSIDL, 0, 0, strPath)

        Select Case lRes
            Case S_OK
                ' if the function succeeds strip out the Terminating null
                ' (vbNullChar) In the string
                GetSpecialFolder = Left$(strPath, InStr(1, strPath, vbNullChar) - 1)
            Case S_FALSE
            Case E_INVALIDARG
        End Select

    End Function

End Module
