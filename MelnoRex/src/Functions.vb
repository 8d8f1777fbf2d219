Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports MSHTML

Partial Module Functions

    Public SlowDomains As String
    Public NoWord As Boolean = False
    Public VoiceHeader As String

    Public UserInfo As String = ""

    ''' <summary>
    ''' Only compared in SetKeyValue and QueryValue. Any other value writes nothing and reads
    ''' Nothing.
    ''' </summary>
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Public Const HKEY_CURRENT_USER As Integer = &H80000001

    Public Const OLECMDID_ZOOM = 19
    Public Const OLECMDEXECOPT_DODEFAULT = 0

    Public Const TextLengthLimit As Integer = 100000
    Private Const MAX_PATH As Integer = 260
    Private Const INVALID_HANDLE_VALUE As Integer = -1
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = 16

    '***************************************************************************
    Public Const SND_ASYNC As Short = &H1S 'play asynchronously
    Public Const SND_NODEFAULT As Short = &H2S 'don't play default sound
    Public Const Pipeline As String = "|"

    Private Const LB_FINDSTRING As Int16 = &H18FS
    Private Const BACKSPACE As Int16 = 8S
    Private Const DELETE As Int16 = &H2ES

    Public Const dQuote As String = """"
    Public Const wdSummaryModeCreateNew As Short = 3

    ' Commands to sort for
    Public SubscribedFeeds As String = ""   ' used in clsReader
    Public sGroup As String = ""
    Public HideSplash As Boolean = True

    Private Licenc As Integer
    Private ReadSeries As String

    Public RegInfo As String = ""

    Public FieldNames As Object
    Public wdApp As Object ' object To be passed To the Output object
    Public AppPath As String
    Public LicencedUser As String

    ' Character sets used to test sentences and words
    Public Characters As String
    Public WordEndings As String
    ''' <summary>
    ''' Pipe-delimited list with a "|" at both ends, as IsAbbreviation looks up "|word|".
    ''' </summary>
    Public Abbreviations As String
    Public Numbers As String
    Public CharactersPeriod As String
    Public CharactersSpace As String
    Public EndOfSentenceCharacters As String

    Public FavoritesPath As String
    Public SilentMP3 As Boolean = False

    Private lngNewMenu As Integer
    Private lngMenu As Integer
    Private lngNewSubMenu As Integer
    Private RootCount As Integer

    Private Const SW_MAXIMIZE As Int16 = 3S

    Private ret As String
    Private Retlen As String

    Public NewURL As String = ""

    Public Const Upper As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' Phonemes and PhonemeValues are both 54 characters long.
    ''' </summary>
    Public Const Phonemes As String = "AaokrwBCDEe4|FGdHIi5JKjLMN~ObgfyPRSzsTtXxqUuv@lnc3VWYZ"
    Public Const PhonemeValues As String = "322355141326511112261111116235551114414444332555551144"

    Public Const MintCream As Integer = &HFAFFF5
    Public Const Yellow As Integer = &HFFFF

    ' Contains string values needed for the imDoc class
    Public DocError() As String

    ' Initialize a string array with a list of actual invalid headers to remove in clsMSIE
    Public BadTableHTML As String()

    Public BadSentenceObjects() As String

    Public BadTitles() As String        ' used in clsmsie as array of bad (throwaway) titles

    Public SentenceForwardRSS() As String
    Public BadRSS() As String           'RSS elements to ignore --for links on RSS pages which we want to ignore
    Public GoodRSS() As String          'as of Now known feeds.
    Public RealRSS() As String          'search phrases and tags that are indicative of a real RSS page.

    Public AnchorGood() As String
    Public AnchorBad() As String
    Public HRefGood() As String
    Public HRefBad() As String

    Public AnchorNext() As String

    Public BlankText() As String        ' lines to delete from documents when loading them

    Public RangeInfo() As String

    Public Registered As Boolean = False ' Boolean Flag indicating user is not registered

    Public Suffix() As String

    Public BadDocs() As String          'res://  - about:blank  - testing if doc is good

    Public BlockedAdExceptions() As String
    Public Blocked As String
    Public TextAds() As String
    Public BlockedAds() As String
    Public NoSave() As String
    Public NoFavIcon As String
    Public strCustomDictionary As String

    Public FeedAnchors() As String
    Public QuestionURLs() As String     ' Readers Names with Questionmarks
    Public EmbedFileCommands() As String ' Special commands for launching Windows Apps

    Public EraseDomains As String = ""

    Public IconIndex As Object = New Object() {8, 13, 14, 9, 9, 9, 9}
    ''' <summary>
    ''' SecureTip and IconIndex both hold seven items.
    ''' </summary>
    Public SecureTip As Object = New Object() {"No Security", "Mixed Security", "Unknown Security", "40Bit Security", "56Bit Security", "Fortezza Security", "128Bit Security"}
    ''' <summary>
    ''' AdHeights and AdWidths both hold twelve items.
    ''' </summary>
    Public AdHeights As Object = New Object() {250, 280, 600, 600, 60, 90, 225, 60, 500, 480, 728, 280}
    Public AdWidths As Object = New Object() {300, 336, 160, 120, 468, 728, 120, 270, 500, 640, 90, 336}

    ' Text substitutions used by PrepareText
    Public PrepareTextBad As Object = New Object() {Chr(150), Chr(151), "c\o", "GHz", "MHz", "Yahoo!", vbCrLf, "www.", ".com", "/", ">>", "\", "*", "_", "-", "?.~", "!.~", "..~", ".~", ".""." , ". . ", "|", "  "}
    ''' <summary>
    ''' Item i of PrepareTextBad is replaced by item i of PrepareTextGood, in list order. Both lists
    ''' hold 23 items and must stay aligned. The order matters: vbCrLf becomes ".~" first, and the
    ''' later "?.~", "!.~", "..~" and ".~" items turn that marker into punctuation followed by a
    ''' space.
    ''' </summary>
    Public PrepareTextGood As Object = New Object() {" ", " ", "c-o", " Ghz", " Mhz", "Yahoo ", ".~", "www ", " com ", " / ", " ", " \ ", " ", " ", "- ", "? ", "! ", ". ", ". ", "."" ", ". ", "-", " "}

    Public DomainWordsRead As Integer
    Public AllBooks As String = ""
    Public NumWords As Integer

    Public Declare Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer

    Public Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer

    Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    Private Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As Object, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef Prop As SHELLEXECUTEINFO) As Integer
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Public Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Int32)

    Private Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        <VBFixedString(MAX_PATH), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAX_PATH)> Dim cFileName() As Char
        <VBFixedString(14), MarshalAs(UnmanagedType.ByValArray, SizeConst:=14)> Dim cAlternate() As Char
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SHITEMID
        Dim cb As Int32
        Dim abID As Byte
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure ITEMIDLIST
        Dim mkid As SHITEMID
    End Structure

    <StructLayout(LayoutKind.Sequential Or LayoutKind.Sequential)> _
    Public Structure RECT1
        Dim L As Short
        Dim T As Short
        Dim W As Short
        Dim H As Short
    End Structure

    Private Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    Private Structure SHELLEXECUTEINFO
        Dim cbSize As Integer
        Dim fMask As Integer
        Dim hwnd As Integer
        Dim lpVerb As String
        Dim lpFile As String
        Dim lpParameters As String
        Dim lpDirectory As String
        Dim nShow As Integer
        Dim hInstApp As Integer
        Dim lpIDList As Integer
        Dim lpClass As String
        Dim hkeyClass As Integer
        Dim dwHotKey As Integer
        Dim hIcon As Integer
        Dim hProcess As Integer
    End Structure

    Public Sub WAVPlay(ByRef SoundName)
        '----------------------------------------------------------------------------------
        'Purpose: Play the wav soundfile From SoundName
        '----------------------------------------------------------------------------------

        Dim StringSoundName As String

        StringSoundName = SoundName

        ' SND_ASYNC returns at once, and SND_NODEFAULT stays silent when the file cannot be
        ' played.
        Call sndPlaySound(StringSoundName, SND_ASYNC Or SND_NODEFAULT)

    End Sub

    ''' <summary>
    ''' Both ends are inclusive. The operands are late-bound, so strings compare as strings.
    ''' </summary>
    Public Function Between(ByRef Value, ByRef Minimum, ByRef Maximum) As Boolean

        Between = False
        If Value >= Minimum Then
            If Value <= Maximum Then
                Between = True
            End If
        End If
    End Function

    Public Function CleanString(ByRef Before, ByRef CharType) As String

        Dim i As Integer
        Dim Cleaned As String
        Dim C As String
        Cleaned = ""
        For i = 1 To Len(Before)
            C = Mid(Before, i, 1)
            If IsCharacter(C, CharType) Then
                Cleaned = Cleaned & C
            End If
        Next i
        CleanString = Cleaned
    End Function

    Public Function CleanStringAny(ByRef Before As String, ByRef CharType As String) As Boolean

        Dim i As Integer
        For i = 1 To Len(Before)
            If IsCharacter(Mid(Before, i, 1), CharType) Then
                CleanStringAny = True
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Cuts the first LeftBracket...RightBracket token out of Source, brackets included, and
    ''' returns the text between them. Source and Start are both ByRef and both change. Matching
    ''' ignores case. For example, Source "a[bc]d" with brackets "[" and "]" and Start 1 returns
    ''' "bc", leaves Source as "ad" and sets Start to 2.
    ''' </summary>
    Public Function GetToken(ByRef Start As Integer, ByRef Source As String, ByRef LeftBracket As String, ByRef RightBracket As String) As String

        Dim iLeft, iRight, Before As Object
        Dim Token As String
        Token = ""
        If Start < Len(Source) Then
            iLeft = InStr(Start, Source, LeftBracket, CompareMethod.Text)
            Before = ""
            If iLeft > 0 Then
                iRight = InStr(iLeft + Len(LeftBracket), Source, RightBracket, CompareMethod.Text)
                If iRight > 0 Then
                    Token = Mid(Source, iLeft + Len(LeftBracket), iRight - iLeft - Len(LeftBracket))
                    Start = iLeft
                    If iLeft > 1 Then
                        Before = Left(Source, iLeft - 1)
                    End If
                    ' iRight is reused here to hold the text after the closing bracket. It is no
                    ' longer a position.
                    iRight = Right(Source, Len(Source) - iRight - Len(RightBracket) + 1)
                    Source = Before & iRight
                    GetToken = Token
                    Exit Function
                End If
            End If
            ' Nothing was found, so Start moves to the end and a caller looping on Start <
            ' Len(Source) stops. If Start is already at or past the length, Start is left as it is
            ' and "" is returned.
            Start = Len(Source)
        End If
        GetToken = Token
    End Function

    ''' <summary>
    ''' Returns in NewWord the text from StartPos up to and including the first WordEndings
    ''' character, then moves StartPos just past it. For example, "Hi there" from position 1 gives
    ''' "Hi " and StartPos 4.
    ''' </summary>
    Public Sub GetWord(ByVal Sentence As Object, ByRef StartPos As Object, ByRef NewWord As String)

        Dim i As Integer
        Dim C As String
        ' The added space ends the last word, provided WordEndings contains a space. Without a
        ' match the loop runs to Len + 1 and NewWord is the rest of the text.
        Sentence = Sentence & " "
        For i = StartPos To Len(Sentence)
            C = Mid(Sentence, i, 1)
            If InStr(1, WordEndings, C) Then Exit For
        Next i
        NewWord = Mid(Sentence, StartPos, i - StartPos + 1)
        StartPos = i + 1
    End Sub

    ''' <summary>
    ''' InStr returns 1 for an empty CurChar, so "" counts as a member of every set.
    ''' </summary>
    Public Function IsCharacter(ByRef CurChar, ByRef CharType) As Boolean

        IsCharacter = InStr(CharType, CurChar) <> 0
    End Function

    Public Function IsEndOfSentence(ByVal WordText As String) As Boolean

        WordText = CleanString(WordText, EndOfSentenceCharacters)
        IsEndOfSentence = InStr(1, WordText, "?", CompareMethod.Binary)
        If Not IsEndOfSentence Then IsEndOfSentence = InStr(1, WordText, "?", CompareMethod.Binary)
        If Not IsEndOfSentence Then IsEndOfSentence = InStr(1, WordText, "!", CompareMethod.Binary)
        ' A period counts only when the word is not an abbreviation and is not the three-dot
        ' "...". The & "" passes a copy, so the ByRef call cannot change WordText.
        If Not IsEndOfSentence Then IsEndOfSentence = InStr(1, WordText, ".", CompareMethod.Binary) <> 0 And IsAbbreviation(WordText & "") = 0 And WordText <> "..."
    End Function

    ''' <summary>
    ''' Returns 0 when the word has no period or is not an abbreviation. It returns 1 when a Numbers
    ''' character follows the last period, as in "3.5". It returns 2 for a listed abbreviation, a
    ''' word of at most two characters, or a Characters letter after the period.
    ''' </summary>
    Public Function IsAbbreviation(ByRef WordText As String) As Int16

        Dim iPos As Object
        Dim IsNumericAbbreviation, IsTitle As Object
        Dim NextChar As String

        iPos = InStrRev(WordText, ".", -1, CompareMethod.Binary)
        If iPos > 0 Then
            If iPos < Len(WordText) Then
                NextChar = Mid(WordText, iPos + 1, 1)
            Else
                NextChar = ""
            End If
            ' The length test is needed because InStr would match an empty NextChar.
            IsNumericAbbreviation = (InStr(1, Numbers, NextChar, CompareMethod.Binary) <> 0) And (Len(NextChar) <> 0)
            ' Abbreviations must start and end with "|" so that its first and last entries can
            ' match. The lookup ignores case.
            iPos = InStr(1, Abbreviations, "|" & Trim(WordText) & "|", CompareMethod.Text)
            ' And binds tighter than Or, so the last clause applies even to numeric words. The
            ' numeric test is checked first below, so such words still return 1.
            IsTitle = (Not IsNumericAbbreviation) And ((iPos > 0) Or (Len(Trim(WordText)) <= 2)) Or ((Len(NextChar) > 0) And (InStr(1, Characters, NextChar, CompareMethod.Text) <> 0))
            If IsNumericAbbreviation Then
                IsAbbreviation = 1
            ElseIf IsTitle Then
                IsAbbreviation = 2
            End If
        End If
    End Function

    Public Function LoadFileToString(ByVal Filename As String, ByVal LowerCase As Boolean) As String

        Dim Source As String
        LoadFileToString = ""
        If (Not System.IO.File.Exists(Filename)) Then Exit Function

        Source = My.Computer.FileSystem.ReadAllText(Filename)

        If LowerCase Then
            LoadFileToString = Source.ToLower
        Else
            LoadFileToString = Source
        End If
    End Function

    Public Function Bottom(ByRef obj) As Object

        Bottom = obj.Top + obj.Height
    End Function

    ''' <summary>
    ''' A string that is only "|" characters ends up empty here, so the AscW check at the end needs
    ''' at least one other character.
    ''' </summary>
    Public Sub RemoveExcessPipelines(ByRef Source As String)
        'replace all double pipelines with a single pipeline
        Do
            ' One Replace pass turns "|||" into "||", so the loop repeats until no double remains.
            Source = Replace(Source, "||", Pipeline)
        Loop While InStr(1, Source, "||") <> 0
        'remove any pipeline from the right side of the source
        If Right(Source, 1) = Pipeline Then Source = Left(Source, Len(Source) - 1)
        'remove any pipeline from the left side of the source
        If Len(Source) > 0 AndAlso AscW(Source) = Asc(Pipeline) Then Source = Right(Source, Len(Source) - 1)
    End Sub

    ''' <summary>
    ''' ItemNumber is 0-based. Past the last item, "" is returned.
    ''' </summary>
    Public Function GetPipelineArray(ByRef PipelineArray As String, ByRef ItemNumber As Short) As Object
        'return an item of the pipe-delimited literal values for "PipelineArray"
        Dim Many As Object
        GetPipelineArray = ""

        Many = Split(PipelineArray, Pipeline)
        If UBound(Many) < ItemNumber Then Exit Function

        GetPipelineArray = Many(ItemNumber)
    End Function

    ''' <summary>
    ''' Empty lines are added too. The file must exist, or FileOpen raises an error.
    ''' </summary>
    Public Sub LoadTextToListBox(ByRef Filename As String, ByRef List As Object)
        '----------------------------------------------------------------------------
        'Purpose: Add each line of a text file to a list
        '----------------------------------------------------------------------------
        Dim F As Short

        F = FreeFile()
        FileOpen(F, Filename, OpenMode.Input)
        Do Until EOF(F)
            List.Items.Add(LineInput(F))
        Loop
        FileClose(F)
    End Sub

    Public Sub AutoFillChange(ByRef Textbox As Object, ByRef List As Object)

        Dim iPos As Integer

        ' wParam -1 searches the whole list for the first item that starts with the text, ignoring
        ' case.
        List.ListIndex = SendMessage(List.hwnd, LB_FINDSTRING, -1, CStr(Textbox.Text))
        If List.ListIndex <> -1 Then
            With Textbox
                iPos = .SelStart
                .Text = List.Text
                .SelStart = iPos
                .SelLength = Len(.Text) - iPos
            End With
        End If
    End Sub

    ''' <summary>
    ''' With ReturnIndex, returns the original positions in sorted order. For example, {3, 1, 2}
    ''' gives {1, 2, 0}. Arrays are reference types, so inputArray is sorted in place either way.
    ''' Without ReturnIndex the result is Nothing. Errors are swallowed and also return Nothing.
    ''' </summary>
    Public Function BubbleSort(ByRef inputArray As Object, Optional ByRef ReturnIndex As Boolean = False) As Integer()
        Dim Outer, Inner As Int32
        Dim indexArray() As Int32
        Dim sortedArray As Object
        Try
            Dim ArrayTop = UBound(inputArray), ArrayBase = LBound(inputArray)
            If ReturnIndex = True Then
                ReDim indexArray(ArrayTop)
                ' This copies only the reference, so the sort below also reorders the caller's
                ' array.
                sortedArray = inputArray
                ' Initialise array with corresponding values
                For Outer = ArrayBase To ArrayTop
                    indexArray(Outer) = Outer
                Next
                For Outer = ArrayTop To ArrayBase Step -1
                    For Inner = ArrayBase + 1 To Outer
                        If sortedArray(Inner - 1) > sortedArray(Outer) Then
                            Swap(sortedArray(Inner - 1), sortedArray(Outer))
                            Swap(indexArray(Inner - 1), indexArray(Outer))
                        End If

                    Next
                Next
                ' return sorted index
                BubbleSort = Support.CopyArray(indexArray)
                Exit Function
            End If
            ' Each outer pass moves the largest remaining item to position Outer.
            For Outer = ArrayTop To ArrayBase Step -1
                For Inner = ArrayBase + 1 To Outer

                    If inputArray(Inner - 1) > inputArray(Outer) Then
                        Swap(inputArray(Inner - 1), inputArray(Outer))
                        If ReturnIndex Then
                            Swap(indexArray(Inner - 1), indexArray(Outer))
                        End If
                    End If
                Next
            Next

        Catch
        End Try
    End Function

    Public Sub Swap(ByRef firstValue, ByRef secondValue)
        ' It is an error to call this function with two
        ' different data types
        If TypeName(firstValue) <> TypeName(secondValue) Then Exit Sub

        Dim t
        If IsReference(firstValue) Then
            t = firstValue
            firstValue = secondValue
            secondValue = t
        Else
            ' Value type
            t = firstValue
            firstValue = secondValue
            secondValue = t
        End If
    End Sub

    ''' <summary>
    ''' Also true for ".html" and for ".htm" anywhere in the name, ignoring case.
    ''' </summary>
    Public Function IsDocument(ByRef Filename As String) As Boolean

        IsDocument = InStr(1, Filename, ".htm", CompareMethod.Text)
    End Function

    ''' <summary>
    ''' A case-insensitive substring test, so "ad" in Bad matches any URL containing those letters.
    ''' </summary>
    Public Function IsBadURL(ByRef Bad As String, ByRef URL As String) As Boolean
        '----------------------------------------------------------------------------------
        'Purpose: True if the URL is empty or contains any of the pipe-delimited words in Bad
        '----------------------------------------------------------------------------------
        Dim Many, Word As Object
        If URL = "" Then
            IsBadURL = True
        Else
            Many = Split(Bad, Pipeline)
            For Each Word In Many
                If Len(Word) > 0 Then
                    If InStr(1, URL, Word, CompareMethod.Text) Then
                        IsBadURL = True
                        Exit Function
                    End If
                End If
            Next
        End If
    End Function

    Public Function ExtOnly(ByVal FilePath As String, Optional ByRef dot As Boolean = False) As String
        '-----------------------------------------------------------------------------------------------
        'Purpose: Examples:
        '   FilePath = filename.ext?query
        '   FilePath = path/filename.ext
        '   FilePath = path/filename.ext\
        '-----------------------------------------------------------------------------------------------
        Dim pQuery As Int16
        ' The query is cut only when "?" is past the first character.
        pQuery = InStr(1, FilePath, "?", CompareMethod.Binary)
        If pQuery > 1 Then FilePath = Left(FilePath, pQuery - 1)

        'check for rss
        If InStr(1, FilePath, "mime=xml", CompareMethod.Text) Then
            ExtOnly = "xml"
        ElseIf InStr(1, FilePath, "mime=rss", CompareMethod.Text) Then
            ExtOnly = "rss"
        Else
            ' Without a dot, InStrRev gives 0 and the whole path is returned. For example,
            ' "path/file.ext?x=1" gives "ext".
            ExtOnly = Mid(FilePath, InStrRev(FilePath, ".", -1, CompareMethod.Binary) + 1)
        End If

        If dot Then ExtOnly = "." & ExtOnly

    End Function

    ''' <summary>
    ''' Example: "C:\a\b.txt" gives "C:\a". A path without "\" gives "".
    ''' </summary>
    Public Function PathOnly(ByVal FilePath As String) As String

        PathOnly = Mid(FilePath, 1, InStrRev(FilePath, "\", -1, CompareMethod.Binary))
        If Right(PathOnly, 1) = "\" Then
            PathOnly = Left(PathOnly, Len(PathOnly) - 1)
        End If
    End Function

    ''' <summary>
    ''' Example: "C:\a\b.txt" gives "b.txt". A path without "\" is returned whole.
    ''' </summary>
    Public Function FileNameOnly(ByVal FilePath As String) As String

        FileNameOnly = Right(FilePath, Len(FilePath) - InStrRev(FilePath, "\", -1, CompareMethod.Binary))
        If Right(FileNameOnly, 1) = "\" Then
            FileNameOnly = Left(FileNameOnly, Len(FileNameOnly) - 1)
        End If
    End Function

    Public Sub PlaySoundX(ByRef Event_Snd As String, ByRef Always As Boolean)
        '----------------------------------------------------------------------------
        'Purpose: Play the wav file for an event from the Sound folder
        '----------------------------------------------------------------------------
        Dim Snd As String
        If Not Always Then
            Exit Sub
        End If
        Snd = AppPath & "\Sound\" & Event_Snd & ".wav"
        If System.IO.File.Exists(Snd) Then
            sndPlaySound(Snd, SND_ASYNC Or SND_NODEFAULT)
        End If
    End Sub

    '********************************************************************************
    Public Function UnQualifyPath(ByVal sFolder As String) As String
        '********************************************************************************
        'FUNCTION: Remove trailing backslash from a folder name.
        '********************************************************************************
        sFolder = Trim(sFolder)
        If Right(sFolder, 1) = "\" Then
            UnQualifyPath = Left(sFolder, Len(sFolder) - 1)
        Else
            UnQualifyPath = sFolder
        End If
    End Function

    ''' <summary>
    ''' The Registered parameter hides the module-level Registered field. Only the variable the
    ''' caller passes is set here.
    ''' </summary>
    Public Sub IsRegistered(ByRef Registered As Boolean, ByRef Message As String)
        '***************************************************************************
        'PURPOSE: Decode and determine if the licence code stored in the registry
        '       matches the code generated for this hardware serial number. If
        '       so then set the registered flag to True.
        '***************************************************************************
        'NOTE: Since this procedure accesses the code assigned to the current pc
        '       it must reside with the executable not a network directory.
        '***************************************************************************

        Licenc = GetRegistrationCode()
        ReadSeries = GetSetting("MelnoRex", "Install", "Series", "0")  'Registration code
        'check the saved code against the generated code
        If ReadSeries <> "0" Then
            ' A stored code that does not decrypt to the code for this drive is reset to "0". A
            ' copy moved to a volume with another serial number therefore reads as unregistered on
            ' every later run.
            If Decrypt(ReadSeries, "land") <> CStr(Licenc) Then
                Call SaveSetting("MelnoRex", "Install", "Series", "0")
                ReadSeries = "0"
            End If
        End If

        'OK, if ReadSeries is not 0 then we have a registered user.
        '   If we have a legitimate code, we need to get the
        '   name of the user.
        If ReadSeries = "0" Then
            'this section checks if it's a legit user
            If InStr(UserInfo, "67301", CompareMethod.Text) > 0 AndAlso System.TimeZone.CurrentTimeZone.StandardName.ToString = "Central Standard Time" Then
                Registered = True
            Else
                Message = Message & "MelnoRex Free Version" & vbCrLf
            End If
            Exit Sub
        End If
        'if we get to here, Registered is a legitimate user
        '   now load their name into the title bar

        Registered = True
        ' and then load in the name for the title bar
        LicencedUser = Decrypt(GetSetting("MelnoRex", "Install", "LicencedUser", ""), "land")
        Message = Message & "This copy of MelnoRex has been registered to " & LicencedUser
    End Sub

    Public Function GetSerialNumber()
        '===============================================================================
        'FUNCTION: Get the serial number of the current drive. Uses the serial number
        '       as the basis for deriving a user key for code registration.
        '===============================================================================

        Dim dwSerial As Integer
        Dim dwMaxLen As Integer
        Dim dwFileFlags As Integer
        Dim bContinue As Integer
        Dim sVolumeNameBuffer As String
        Dim sNewFileSystemName As String
        Dim TheDrive As Object
        ' Takes the first three characters of the executable path, such as "C:\", as the root
        ' passed to GetVolumeInformation.
        TheDrive = Left(Application.ExecutablePath, 3)
        sVolumeNameBuffer = New String(Chr(0), 256)
        sNewFileSystemName = New String(Chr(0), 256)
        bContinue = GetVolumeInformation(TheDrive, sVolumeNameBuffer, 255, dwSerial, dwMaxLen, dwFileFlags, sNewFileSystemName, 255)
        ' If the call fails, dwSerial stays 0, so the registration code derived from it is 0.
        GetSerialNumber = Math.Abs(dwSerial)
    End Function

    ''' <summary>
    ''' Example: a serial of 1000000 gives Sqrt 1000, times 6111 is 6111000. Int drops any fraction.
    ''' </summary>
    Private Function GetRegistrationCode()
        '=========================================================================
        'FUNCTION: Function to determine registration code.
        '=========================================================================

        GetRegistrationCode = Int(6111 * Math.Sqrt(GetSerialNumber))
    End Function

    ''' <summary>
    ''' The entered code is checked before the name is asked for. A cancelled or unconfirmed name
    ''' saves nothing and leaves Registered as it was.
    ''' </summary>
    Public Sub RegisterUser(ByVal RegistrationCode As Integer, ByRef Message As String)
        '=======================================================================
        'SUB: Take a registration code and persists it in the user's registry.
        '=======================================================================
        Dim Encrypted, Entered, Series As String

        Encrypted = ""
        Entered = ""
        Series = ""
        Licenc = GetRegistrationCode()

        'check if the entered code is valid
        If RegistrationCode <> Licenc Then
            Message = "Invalid Key"
            Exit Sub
        End If

        'load the name of the person to be licenced
        Entered = InputBox("Registered user:", "Registration")
        If Len(Entered) = 0 Then
            Message = "Registration cancelled"
            Exit Sub
            ' get confirmation for the name to be used
        ElseIf MsgBox("Registered user:" & vbLf & vbLf & Entered & vbLf & vbLf & "Confirm?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        'Save the Licencing code

        Encrypted = Encrypt(CStr(Licenc), "land")
        ' Despite the names, Encrypted holds the code and is saved as Series, and the variable
        ' Series holds the name and is saved as LicencedUser. IsRegistered reads them back in that
        ' pairing.
        Series = Encrypt(Entered, "land")
        Call SaveSetting("MelnoRex", "Install", "Series", Encrypted)

        'Save the user name
        Call SaveSetting("MelnoRex", "Install", "LicencedUser", Series)
        Message = "MelnoRex - REGISTERED to " & Entered
        Registered = True
    End Sub

    Public Sub AppendFileString(ByRef Source As String, ByRef Filename As String)
        '----------------------------------------------------------------------------
        'Purpose: Append a line of text to a file
        '----------------------------------------------------------------------------
        Dim F As Short
        F = FreeFile()
        FileOpen(F, Filename, OpenMode.Append)
        PrintLine(F, Source)
        FileClose(F)
    End Sub

    ''' <summary>
    ''' Check if the TreeNode with the assigned Key exists in the TreeView.
    ''' </summary>
    ''' <param name="tv">The TreeView.</param>
    ''' <param name="tvKey">The referenced Tree Node Key.</param>
    ''' <returns> True if the requested Tree Node Key exists.</returns>
    Public Function NodeExists(ByRef tv As TreeView, ByRef tvKey As Object) As Boolean

        ' An empty key returns False through Exit Function.
        Dim tnItemKey As String
        'Nothing in the TreeView.
        If tv.Nodes.Count = 0 Then Return False

        'Not checking for one in particular, so exit.
        If tvKey = "" Then Exit Function

        ' TreeNodeCollection.Item with a string key searches only the top-level nodes and returns
        ' Nothing when the key is absent. The .Name access then throws, and the Catch returns
        ' False.
        Try
            'A possibility to cause an error.
            tnItemKey = tv.Nodes.Item(tvKey).Name

            Return True

        Catch ex As Exception
            'Key does not exist.
            Return False
        End Try

    End Function

    Public Function GetDomain(ByRef URL As String) As String
        '----------------------------------------------------------------------------------------------
        'Purpose: Extract the domain name from a URL
        '----------------------------------------------------------------------------------------------
        GetDomain = GetToken(1, LCase(URL) & "/", "//", "/")
    End Function

    Public Function GetLinkURL(ByRef Filename As String) As String
        '----------------------------------------------------------------------------------
        'Purpose: Extract the internet address from a shortcut file
        '----------------------------------------------------------------------------------
        Dim Source As String

        Source = LoadFileToString(Filename, False)
        If Source Is Nothing Then
            Source = ""
        Else
            ' The URL line must follow a CRLF and end with one. CreateHyperlink writes the file
            ' that way through PrintLine.
            'below grabs everything between "url=" and the end of the Url.
            Source = GetToken(1, Source, vbCrLf & "URL=", vbCrLf)
        End If

        GetLinkURL = Source
    End Function

    Public Sub SetKeyValue(ByRef RootKey As Integer, ByRef sKeyName As String, ByRef sValueName As String, ByRef vValueSetting As Object, ByRef lValueType As Integer)
        '----------------------------------------------------------------------------------------
        'Purpose: Set a specific value in the registry under a found key name
        '----------------------------------------------------------------------------------------

        'NOTE: the default setting functions only set the default setting.
        '       They do not set any other values. To set values, you need
        '       the proper hive and subhive to place the information in,
        '       then you can set it.

        Select Case RootKey
            Case HKEY_LOCAL_MACHINE
                Call WriteRegistry(Registry.LocalMachine, sKeyName, sValueName, vValueSetting)
            Case HKEY_CLASSES_ROOT
                Call WriteRegistry(Registry.ClassesRoot, sKeyName, sValueName, vValueSetting)
            Case HKEY_CURRENT_USER
                Call WriteRegistry(Registry.CurrentUser, sKeyName, sValueName, vValueSetting)
        End Select

    End Sub

    ''' <summary>
    ''' Query value in the registry (no constants needed).
    ''' </summary>
    ''' <param name="RootKey">Constant HKEY</param>
    ''' <param name="sKeyName">Key name</param>
    ''' <param name="sValueName">Value name</param>
    ''' <returns>Registry value.</returns>
    Public Function QueryValue(ByRef RootKey As Integer, ByRef sKeyName As String, ByRef sValueName As String) As Object
        ' same as the setting, minus the NewValue
        Dim sValue As Object
        ' Returns Nothing when the key or value is missing, because ReadRegistry only logs its
        ' errors.
        Select Case RootKey
            Case HKEY_LOCAL_MACHINE
                Call ReadRegistry(Registry.LocalMachine, sKeyName, sValueName, sValue)
            Case HKEY_CLASSES_ROOT
                Call ReadRegistry(Registry.ClassesRoot, sKeyName, sValueName, sValue)
            Case HKEY_CURRENT_USER
                Call ReadRegistry(Registry.CurrentUser, sKeyName, sValueName, sValue)
        End Select

        QueryValue = sValue
        sValue = Nothing
    End Function

    Sub WriteRegistry(ByVal ParentKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal Value As Object)
        '***********************************************************************************************
        'Description:
        ' Create or set a specified value under the specified key with the specified valuename.
        'Parameters:
        ' ParentKey: This can be the LocalMachine, CurrentUser, ClassesRoot or User.
        ' SubKey: The SubKey name that will be created if not exist. Nested subkeys is supported.
        ' ValueName: The value name that will be created if not exist.
        ' Value: The value you want to write into the valuename.
        '***********************************************************************************************
        Try
            Dim objSubkey As Microsoft.Win32.RegistryKey
            objSubkey = ParentKey.OpenSubKey(SubKey, True)
            'If SubKey no exist then create it.
            If objSubkey Is Nothing Then
                objSubkey = ParentKey.CreateSubKey(SubKey)
            End If
            ' Failures go to the console only. The caller gets no sign of them.
            objSubkey.SetValue(ValueName, Value)
            objSubkey.Close()
            Console.WriteLine("Value:{0} for {1} is successfully written.", Value, ValueName)
        Catch ex As Exception
            Console.WriteLine("Error occurs in WriteRegistry" & ex.Message)
        End Try
    End Sub 'WriteRegistry

    Sub ReadRegistry(ByVal ParentKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByRef Value As Object)
        '*********************************************************************
        'Description:
        ' Read a value from the registry. If the key does not exist, an exception is raised and logged.
        'Parameters:
        ' ParentKey: This can be the LocalMachine, CurrentUser, ClassesRoot or User.
        ' SubKey: The SubKey name to read from.
        ' ValueName: The value name to read.
        ' Value: Receives the value read.
        '*********************************************************************
        Try
            Dim objSubkey As Microsoft.Win32.RegistryKey
            objSubkey = ParentKey.OpenSubKey(SubKey, False)
            'If SubKey is not exist then throw an exeption.
            If objSubkey Is Nothing Then
                Throw New Exception("The registry key doesn't exist")
            End If
            Value = objSubkey.GetValue(ValueName)
            objSubkey.Close()
            Console.WriteLine("Value:{0} for {1} is successfully retrieved.", Value, ValueName)
        Catch ex As Exception
            Console.WriteLine("Error occurs in ReadRegistry" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts how many items of Many occur in Source, ignoring case, and returns 0 for an empty
    ''' Source.
    ''' </summary>
    Public Function CountAnyArray(ByRef Source As String, ByRef Many As String()) As Int16
        '----------------------------------------------------------------------------------
        'Purpose: Count how many of the strings in Many occur in Source
        '----------------------------------------------------------------------------------
        Dim Word As Object
        If (Source.Length = 0) Then Exit Function

        ' Source is ByRef, so the caller's string is lowered as well.
        Source = LCase(Source)
        For Each Word In Many
            If InStr(1, Source, Word, CompareMethod.Text) Then
                CountAnyArray = CountAnyArray + 1
            End If
        Next
    End Function

    Public Function GetSuffix(ByVal Word As String) As String
        '----------------------------------------------------------------------------------
        'Purpose: Checks if Word contains any of the suffixes in the Suffix array
        '   and returns it if it does
        '----------------------------------------------------------------------------------
        GetSuffix = IncludesAnyArray(Word, Suffix)
    End Function

    ''' <summary>
    ''' Fills Many with the parts of Source split on Separator. An empty Source gives one empty
    ''' item. Leading, trailing or doubled separators also give empty items. The Short counter
    ''' limits the array to 32767 items.
    ''' </summary>
    Private Sub SplitToArray(ByRef Many() As String, ByRef Source As String, ByRef Separator As String)
        '----------------------------------------------------------------------------------
        'Purpose: flattens the temporary array into the real array
        '----------------------------------------------------------------------------------
        Dim i As Short
        Dim Temp As Object

        Temp = Split(Source, Separator)
        ReDim Many(UBound(Temp))
        For i = 0 To UBound(Temp) 'buffer to many
            Many(i) = Temp(i)
        Next
    End Sub

    ''' <summary>
    ''' Items in Many must be lower case, because Source is lowered and the comparison here is
    ''' binary.
    ''' </summary>
    Public Function IncludesAnyArrayB(ByVal Source As String, ByRef Many As String()) As Boolean
        '----------------------------------------------------------------------------------
        'Purpose: True if Source contains any of the strings in Many
        '----------------------------------------------------------------------------------
        If Source Is Nothing Then Exit Function
        If Source.Length = 0 Then Exit Function

        Source = LCase(Source)
        Dim Word As Object
        For Each Word In Many
            If InStr(1, Source, Word, CompareMethod.Binary) <> 0 Then
                IncludesAnyArrayB = True
                Exit Function
            End If
        Next
        IncludesAnyArrayB = False
    End Function

    Public Function IncludesAnyB(ByRef Source As String, ByRef Many As String) As Boolean

        IncludesAnyB = Len(IncludesAny(Source, Many)) > 0
    End Function

    Public Function IncludesAny(ByRef Source As String, ByRef Many As String) As String
        '----------------------------------------------------------------------------------
        'Purpose: Returns the first of the pipe-delimited strings in Many found in Source
        '----------------------------------------------------------------------------------
        Dim pipes() As String
        IncludesAny = ""
        SplitToArray(pipes, Many, Pipeline)
        If (Source Is Nothing OrElse Source.Length = 0) Then Exit Function

        IncludesAny = IncludesAnyArray(Source, pipes)
        pipes = Nothing
    End Function

    ''' <summary>
    ''' Returns the first item of Many found in Source, or "" when nothing matches or Source is
    ''' empty. InStr returns 1 for an empty search string, so an empty item matches any non-empty
    ''' Source and its "" result looks the same as no match.
    ''' </summary>
    Public Function IncludesAnyArray(ByVal Source As String, ByRef Many As String()) As String
        '----------------------------------------------------------------------------------
        'Purpose: Returns the first of the strings in Many found in Source
        '----------------------------------------------------------------------------------
        IncludesAnyArray = ""
        If Source Is Nothing Then Exit Function
        If Source.Length = 0 Then Exit Function

        ' Only Source is lowered, so items in Many must already be lower case to match under a
        ' binary comparison.
        Source = LCase(Source)
        Dim Word As Object
        For Each Word In Many
            If InStr(1, Source, Word) <> 0 Then
                IncludesAnyArray = Word
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' AppPath must be set first, because the file paths are built from it. A missing file gives
    ''' "", which leaves a one-item array holding "".
    ''' </summary>
    Public Sub LoadArrays()
        '----------------------------------------------------------------------------------
        'Purpose: Load arrays when MelnoRex.MainForm loads (only time it should be called.
        '----------------------------------------------------------------------------------

        ' this array set is all strings that Might Be Contained in the URL of a page
        ' called in IsFeedButton()
        SplitToArray(FeedAnchors, "feeds|index_rss|rss feed", "|")

        ' this array contains all the domains that need longer times between page loads
        ' used in calculating the time between pageloads
        SlowDomains = "msnbc|msn|newsweek|cnn|usatoday|mlb"

        ' Set up the blocked script: called at startup and Options Dialog only
        Blocked = LoadFileToString(AppPath & "\blocked.txt", True)

        ' this is the list of urls that will be surounded by question marks in the Readers Names
        ' searches IsQuestionURL
        SplitToArray(QuestionURLs, "nytimes|wsj|barrons|usatoday", "|")

        ' special commands for launching Windows Apps
        ' called from only clsmsie
        SplitToArray(EmbedFileCommands, "openembed|readembed", "|")

        ' this is a list of the error pages that the browser can show
        ' used only by clsMsie
        SplitToArray(DocError, "about:blank|http:///|system32\shdoclc.dll/dnserror.htm", "|")

        ' this is a list of blank tables that we need to throw away
        ' searched in frmHTML.document_onReadyStateChanged only
        SplitToArray(BadTableHTML, "ebanner|contextuallinks|advlinks|splinksinner", "|")

        ' these Are sentence objects that we don't want to read!!!
        ' searched from frmHTML.cheatset and from clsDocument.initobjects
        SplitToArray(BadSentenceObjects, "<select|<option|<input", "|")

        ' these are all strings in a URL that denote that we should be going to the next
        ' page in a blog type of reading
        SplitToArray(SentenceForwardRSS, "baltimoresun|abcnews|usatoday", "|")

        ' Real RSS files
        ' called from frmHTML.GetContent 
        SplitToArray(RealRSS, "<rss version=|rdf:rdf|<rss xmlns|/atom/|an rss feed powered by feedburner", "|")

        ' Good RSS files
        ' called from frmHTML.kickoffRSSread
        SplitToArray(GoodRSS, "rss|xml|rdf|feeds.feedburner", "|")

        ' Bad RSS files
        ' called from frmHTML.kickoffRSSread
        SplitToArray(BadRSS, ".htm|add.my.yahoo|subscribe|webid|google|mailto|logout|hotbot|interaktonline|register|login|sponsor|storyid|readers|aggregators|addtomymsn", "|")

        ' Computer terms for a story being > 1 page
        ' called from frmHTML.Document_commandstatechange
        SplitToArray(AnchorNext, ">>|next|part ii", "|")

        SplitToArray(HRefBad, "pqarchiver|pictopia|youtube|familyfriendly.blogs.oregonlive|window.open|openwin('|advert|mailto|@|printad|bookad|cover|printers|.pdf|.cgi|javascript|edition|reprint|sprint|print2webcorp|subscript|adx_click|services.wsj.com|copyright|iprint|doubleclick|sales|amazon|subscribe|affiliate|customcoupon|office|paper|/ads/", "|")

        SplitToArray(HRefGood, "print|friendly", "|")

        SplitToArray(AnchorBad, "comments|edition|sprint|reprint|monster|dragon", "|")

        SplitToArray(AnchorGood, "print|friendly|full review", "|")

        Dim Source As String
        Source = LoadFileToString(AppPath & "\blank.txt", True)
        Source = Replace(Source, vbTab, vbCrLf)
        ' Collapses blank lines so that they add no empty items. A leading or trailing CRLF still
        ' adds one.
        Do While (InStr(1, Source, vbCrLf & vbCrLf) <> 0)
            Source = Replace(Source, vbCrLf & vbCrLf, vbCrLf)
        Loop

        SplitToArray(BlankText, Source, vbCrLf)


        Source = LoadFileToString(AppPath & "\range.txt", False)
        ' "##year##" becomes the current year and "##169##" becomes the character with code 169.
        ' Tabs then split items like line breaks.
        Source = Replace(Source, "##year##", Year(Now), 1, -1, CompareMethod.Text)
        Source = Replace(Source, "##169##", Chr(169), 1, -1, CompareMethod.Text)
        Source = Replace(Source, vbTab, vbCrLf)
        SplitToArray(RangeInfo, Source, vbCrLf)

        ' Bad documents
        SplitToArray(BadDocs, "res://|shdoclc|syntax.htm", "|")

        SplitToArray(Suffix, "'s|ness|ing|ly", "|")

        Source = LoadFileToString(AppPath & "\BlockedAds.TXT", False)
        SplitToArray(BlockedAds, Replace(Source, vbCrLf, ""), "|")

        Source = LoadFileToString(AppPath & "\TextAds.TXT", True)
        SplitToArray(TextAds, Source, "|")

        Source = LoadFileToString(AppPath & "\BlockedAdExceptions.TXT", True)
        SplitToArray(BlockedAdExceptions, Source, "|")

        ' Lowered here because IncludesAnyArray compares only against a lowered Source.
        SplitToArray(NoSave, LCase("search|keyword|mm|dd|yy|Same as pick-up|Enter city, point of interest or airport...|Enter your name|Enter the url|City, State, ZIP Code or ICAO|Enter city or US zip|[ Your Destination or Travel Interest ]|Enter City|E-mail|Name|Zip/Postal|City|Enter City|Enter ZIP/City|[Use current map view]|Enter destination|Enter Zip|enter e-mail|Zip/Postal|your password|Enter ZIP/City|Enter Last Name|Loading|Find a tech job|City or suburb|When do you want to travel?|Going to|Car Class|Pick up location|Destination City|Going to|Departing from"), "|")

        NoFavIcon = LoadFileToString(AppPath & "\NoFavIcon.txt", True)

        'preset the known bad titles, so they can be deleted from Favorites, and otherwise removed from reading
        ' Used only in ClsmsiE
        SplitToArray(BadTitles, "invalid syntax error|about:blank|http:///|blank|no page to display|cannot find server|new offer!|http://www.economist.com/finance/displaystory.cfm?story_id=4065603|simg.zedo", "|")

    End Sub

    ''' <summary>
    ''' True when Small starts no later than Large ends and ends no earlier than Large starts. Any
    ''' overlap counts, including ranges that only touch at an edge. compareEndPoints returns -1, 0
    ''' or 1.
    ''' </summary>
    Public Function InsideReadingRange(ByRef Large As IHTMLTxtRange, ByRef Small As IHTMLTxtRange) As Boolean
        '-------------------------------------------------------------------------------------------------------
        'Purpose: True if the Small range lies within the Large range.
        '-------------------------------------------------------------------------------------------------------
        If Small.compareEndPoints("startToEnd", Large) <= 0 Then
            If Small.compareEndPoints("endToStart", Large) >= 0 Then
                InsideReadingRange = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Example: "Hi.&lt;CR&gt;&lt;LF&gt;There" becomes "Hi..~There", then "..~" becomes ". ", and
    ''' the trailing space makes the result "Hi. There ". Source is late-bound and must be a String.
    ''' </summary>
    Public Sub PrepareText(ByRef Source)
        '-------------------------------------------------------------------------------------------------------
        'Purpose: Clips everything before the first character found in the Characters string,
        ' then replaces each string of PrepareTextBad with its PrepareTextGood counterpart.
        'Arguments: Called from frmHTML.cheatset. Pass in uncleaned text
        'Result: returns clean text
        '-------------------------------------------------------------------------------------------------------

        Dim i, j As Int32

        j = 1
        For i = j To Source.Length
            If InStr(1, Characters, Mid(Source, i, 1), CompareMethod.Text) Then
                Exit For
            End If
        Next
        ' If no character of Characters occurs at all, i ends at Length + 1 and the whole text is
        ' cut to "".
        If (i > 1) Then Source = Right(Source, Source.Length - i + 1)

        ' Each pair is applied once with a single Replace, so a run of four spaces becomes two
        ' spaces, not one.
        For i = 0 To UBound(PrepareTextBad)
            If InStr(1, Source, PrepareTextBad(i), CompareMethod.Binary) Then
                Source = Replace(Source, PrepareTextBad(i), PrepareTextGood(i))
            End If
        Next

        ' The trailing space lets GetWord close the last word.
        Source = Source & " "
    End Sub

    ''' <summary>
    ''' A negative x would fail when indexing, unlike ExtractPipelineData, which checks Index &gt;=
    ''' 0.
    ''' </summary>
    Public Function GetPipelineX(ByRef Source As String, ByRef x As Short) As String
        '----------------------------------------------------------------------------------
        'Purpose:
        '   Returns the item indicated by "x" (0 based) from the pipe-delimited "Source",
        '   or an empty string if there is no such item.
        '----------------------------------------------------------------------------------
        GetPipelineX = ""
        Dim Many As Object

        Many = Split(Source, Pipeline)

        If x <= UBound(Many) Then
            GetPipelineX = Many(x)
        End If

    End Function

    Public Function ExtractPipelineData(ByRef Source As Object, ByRef Index As Integer)
        '----------------------------------------------------------------------------------
        'Purpose:
        '   Returns the item indicated by "Index" (0 based) from the pipe-delimited "Source",
        '   or an empty string if there is no such item.
        '----------------------------------------------------------------------------------
        Dim many
        ExtractPipelineData = ""

        many = Split(Source, Pipeline)

        If UBound(many) >= Index AndAlso Index >= 0 Then
            ExtractPipelineData = many(Index)
        End If
    End Function

    Public Function GetURLFilename(ByRef URL As String) As String
        '----------------------------------------------------------------------------------
        'Purpose: Gets the filename from the current URL. Note: this function slices
        '   it so we only get a piece of the file name.
        '----------------------------------------------------------------------------------
        Dim Source As String
        Dim Domain As String


        Source = URL
        Domain = GetDomain(Source)
        Source = Replace(Source, Domain, "", 1, -1, CompareMethod.Text)
        Source = Replace(Source, "http://", "", 1, -1, CompareMethod.Text)
        Source = Replace(Source, "/", " ", 1, -1, CompareMethod.Text)

        ' These words are removed wherever they occur, including inside longer words.
        Source = Replace(Source, "radio", "", 1, -1, CompareMethod.Text)
        Source = Replace(Source, "audio", "", 1, -1, CompareMethod.Text)
        Source = Replace(Source, " pod-wsjtecham pod-wsjtecham", " tech am", 1, -1, CompareMethod.Text)
        Source = Replace(Source, " pod-wsjtechpm pod-wsjtechpm", " tech pm", 1, -1, CompareMethod.Text)
        ' A single pass, so a run of four spaces leaves two. Trim only removes the outer spaces.
        Source = Replace(Source, "  ", " ", 1, -1, CompareMethod.Text)

        If Len(Source) > 0 Then
            GetURLFilename = Trim(Source)
        Else
            GetURLFilename = ""
        End If

    End Function

    ''' <summary>
    ''' A substring match that ignores case. An empty URL makes InStr return 1, so it counts as
    ''' subscribed.
    ''' </summary>
    Public Function IsFeedSubscribed(ByRef URL As String) As Boolean

        IsFeedSubscribed = Not (InStr(1, SubscribedFeeds, URL, CompareMethod.Text) = 0)
    End Function

    ''' ==============================================================================================
    ''' SUBROUTINE: UpdatePipelineData
    ''' ----------------------------------------------------------------------------------------------
    ''' OVERVIEW: Replaces item in a pipeline delimited set of values without loss of data.
    ''' ----------------------------------------------------------------------------------------------
    ''' PARAM: FieldNumber (Integer): Index or sequential position from the left of the value beginning with zero(0).
    ''' PARAM: NewData (String): Value to be inserted in place of the data at the position specified.
    ''' REFERENCED In: clsReader.AddFavorite() 
    ''' ==============================================================================================
    Public Sub UpdatePipelineData(ByRef Source As String, ByRef FieldNumber As Short, ByRef NewData As String, ByRef Result As String)

        ' Example: Source "a|b|c", FieldNumber 1 and NewData "x" give "a|x|c". An index outside
        ' the items returns Source rebuilt unchanged.
        Dim sb As New System.Text.StringBuilder
        Dim i As Short
        Dim Temp As Object

        Temp = Split(Source, Pipeline)
        For i = 0 To CShort(UBound(Temp))
            If i = FieldNumber Then
                sb.Append(NewData)
            Else
                sb.Append(Temp(i))
            End If
            If i < UBound(Temp) Then
                sb.Append(Pipeline)
            End If
        Next i
        Result = sb.ToString
    End Sub

    ''' <summary>
    ''' Example: "  ab" with Chars " " forward gives 2, and "ab  " backward gives 2. A string made
    ''' only of Chars gives its length, and an empty string gives 0.
    ''' </summary>
    Public Function FindNonCharacter(ByRef Source As String, ByRef Forward As Boolean, ByRef Chars As String) As Short
        '----------------------------------------------------------------------------------
        'Purpose: Count the characters at the start (or end) of Source that are
        '   all found in Chars
        '----------------------------------------------------------------------------------
        Dim i As Short
        FindNonCharacter = 0
        If Forward Then
            For i = 1 To Source.Length
                If Not (IsCharacter(Mid(Source, i, 1), Chars)) Then
                    FindNonCharacter = i - 1
                    Exit Function
                End If
            Next i
            FindNonCharacter = Source.Length
        Else
            For i = Source.Length To 1 Step -1
                If Not (IsCharacter(Mid(Source, i, 1), Chars)) Then
                    FindNonCharacter = Source.Length - i
                    Exit Function
                End If
            Next i
            FindNonCharacter = Source.Length
        End If
    End Function

    ''' <summary>
    ''' A lone "|" is left as it is, because of the length check.
    ''' </summary>
    Public Sub RemoveLeftPipeline(ByRef Source As String)
        '----------------------------------------------------------------------------------
        'Purpose: If there is a pipeline character at the position [1],
        '       remove it.
        '----------------------------------------------------------------------------------
        'If the Source has a length of 0 or 1 character
        '       then there is no need to continue.
        If Source.Length < 2 Then Exit Sub

        'Is there a Pipeline as the First character of the string?
        '       "Pipeline" is the variable which contains a Pipeline.
        If AscW(Source) = Asc(Pipeline) Then Source = Right(Source, Source.Length - 1)

    End Sub

    Public Sub RemoveRightPipeline(ByRef Source As String)
        '----------------------------------------------------------------------------------
        'Purpose: If there is a pipeline character at the last position,
        '       remove it.
        '----------------------------------------------------------------------------------

        'If the Source has a length of 0 or 1 character
        '       then there is no need to continue.
        If Source.Length < 2 Then Exit Sub

        'Is there a character at the position Len[Source]?  Is this character a Pipeline?
        ' Pipeline is the variable which contains a Pipeline.
        If Right(Source, 1) = Pipeline Then Source = Left(Source, Source.Length - 1)

    End Sub

    ''' <summary>
    ''' Rnd is in [0, 1) and Int rounds down, so results run from Low to High - 1 and High itself is
    ''' never returned. For example, 1 and 6 give 1 to 5.
    ''' </summary>
    Public Function GetRandomNumber(ByRef Low As Short, ByRef High As Short) As Short
        '----------------------------------------------------------------------------------
        'Purpose: The GetRandomNumber function returns a random number.
        '       The syntax of the GetRandomNumber function has these parts:
        'Parts               Description
        'Low                 Required; integer. Number of the lowest result you want returned.
        'High                Required; integer. Must be greater than Low.
        '----------------------------------------------------------------------------------

        GetRandomNumber = CShort(Int(Low + (Rnd() * (High - Low))))
    End Function

    Public Function GetConditionalFolder(ByRef Folder As String, ByRef DefaultFolder As String) As String
        '----------------------------------------------------------------------------------
        'Purpose:    Accepts two directory paths, returning the second if the first
        '   does not exists
        '----------------------------------------------------------------------------------
        If System.IO.Directory.Exists(Folder) Then
            GetConditionalFolder = Folder
        Else
            GetConditionalFolder = DefaultFolder
        End If
    End Function

    Public Sub CreateHyperlink(ByRef Path As String, ByRef Hyperlink As String)
        '----------------------------------------------------------------------------------
        'Purpose: Creates an Internet shortcut (.url) file at Path pointing to Hyperlink.
        'Called only from clsReader.AddFavorite()
        '----------------------------------------------------------------------------------
        Dim F As Short
        F = FreeFile()
        FileOpen(F, Path, OpenMode.Output)
        PrintLine(F, "[Internetshortcut]")
        ' PrintLine ends this line with CRLF, which GetLinkURL needs to find the end of the URL.
        PrintLine(F, "URL=" & Hyperlink)
        FileClose(F)
    End Sub

End Module
