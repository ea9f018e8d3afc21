' Holds the lookup tables that translate between BASIC keyword text and token numbers, and between
' screen-code strings and byte codes. The constructor fills the screen-code table from application
' settings and loads name/value constants from settings. It then builds a keyword table ordered by
' descending keyword length, where each entry also carries a placeholder string and a token
' number. Each table ends in a sentinel entry, "LAST_CODE" or "LAST_TOKEN", which the lookup loops
' rely on to stop, so real entries must stay before it. Keyword placeholders are handed out by
' GetFirstHashAndToken followed by repeated GetNextHashAndToken calls, which share the
' m_nTokenIndex cursor. Option Compare Text makes every = string comparison in the class
' case-insensitive.
Option Compare Text
Option Explicit On

Public Class CC64Basic

    ''' <summary>
    ''' Screen-code table with 41 slots (0 to 40). LoadScreenCodes uses indices 0 to 35 and puts the
    ''' "LAST_CODE" sentinel at 36, so four more entries fit before the sentinel would run past the
    ''' array.
    ''' </summary>
    Private m_ScreenCodes(40) As tScreenCode
    ''' <summary>
    ''' Keyword table with 256 slots. The constructor fills indices 0 to 78 and puts the
    ''' "LAST_TOKEN" sentinel at 79, leaving the remaining slots at their default values.
    ''' </summary>
    Private m_sKeywords(255) As tToken
    ''' <summary>
    ''' Cursor into m_sKeywords, shared by GetFirstHashAndToken and GetNextHashAndToken, so only one
    ''' walk over the keywords can be in progress per instance.
    ''' </summary>
    Private m_nTokenIndex As Integer
    ''' <summary>
    ''' Constant entries loaded by LoadConstants and searched by IsConstant; it is public, so
    ''' callers can also read or change it directly.
    ''' </summary>
    Public m_cConstants As New Collection


    ''' <summary>
    ''' Order matters here: the screen codes must be loaded before the count-reset loop below,
    ''' because that loop stops only on the "LAST_CODE" sentinel written by LoadScreenCodes.
    ''' </summary>
    Public Sub New()
        LoadScreenCodes()
        LoadConstants()
        ' Reset count
        m_nTokenIndex = 0
        ' Zeroes nCount on each entry before the sentinel. The test runs after the increment, so
        ' entry 0 is always reset and the sentinel itself is never touched.
        Dim i As Integer = 0
        Do
            m_ScreenCodes(i).nCount = 0
            i += 1
        Loop Until m_ScreenCodes(i).sScreenCode = "LAST_CODE"

        ' m_sKeywords keywords array
        i = 0
        ' Please sort the commands here, as these strings must be sorted in
        ' descending length order before replacement in the source code
        m_sKeywords(i).sKeyword = "RESTORE" : m_sKeywords(i).sHashToken = "#zzzzam#" : m_sKeywords(i).nToken = 140 : i += 1
        m_sKeywords(i).sKeyword = "RETURN" : m_sKeywords(i).sHashToken = "#zzzzao#" : m_sKeywords(i).nToken = 142 : i += 1
        m_sKeywords(i).sKeyword = "VERIFY" : m_sKeywords(i).sHashToken = "#zzzzav#" : m_sKeywords(i).nToken = 149 : i += 1
        ' PRINT# and INPUT# sit ahead of PRINT and INPUT because the shorter form is a prefix of
        ' the longer one.
        m_sKeywords(i).sKeyword = "PRINT#" : m_sKeywords(i).sHashToken = "#zzzzay#" : m_sKeywords(i).nToken = 152 : i += 1
        m_sKeywords(i).sKeyword = "INPUT#" : m_sKeywords(i).sHashToken = "#zzzzae#" : m_sKeywords(i).nToken = 132 : i += 1
        m_sKeywords(i).sKeyword = "RIGHT$" : m_sKeywords(i).sHashToken = "#zzzzcv#" : m_sKeywords(i).nToken = 201 : i += 1
        m_sKeywords(i).sKeyword = "GOSUB" : m_sKeywords(i).sHashToken = "#zzzzan#" : m_sKeywords(i).nToken = 141 : i += 1
        m_sKeywords(i).sKeyword = "INPUT" : m_sKeywords(i).sHashToken = "#zzzzaf#" : m_sKeywords(i).nToken = 133 : i += 1
        m_sKeywords(i).sKeyword = "PRINT" : m_sKeywords(i).sHashToken = "#zzzzaz#" : m_sKeywords(i).nToken = 153 : i += 1
        m_sKeywords(i).sKeyword = "CLOSE" : m_sKeywords(i).sHashToken = "#zzzzbg#" : m_sKeywords(i).nToken = 160 : i += 1
        m_sKeywords(i).sKeyword = "LEFT$" : m_sKeywords(i).sHashToken = "#zzzzcu#" : m_sKeywords(i).nToken = 200 : i += 1
        m_sKeywords(i).sKeyword = "NEXT" : m_sKeywords(i).sHashToken = "#zzzzac#" : m_sKeywords(i).nToken = 130 : i += 1
        m_sKeywords(i).sKeyword = "DATA" : m_sKeywords(i).sHashToken = "#zzzzad#" : m_sKeywords(i).nToken = 131 : i += 1
        m_sKeywords(i).sKeyword = "READ" : m_sKeywords(i).sHashToken = "#zzzzah#" : m_sKeywords(i).nToken = 135 : i += 1
        m_sKeywords(i).sKeyword = "GOTO" : m_sKeywords(i).sHashToken = "#zzzzaj#" : m_sKeywords(i).nToken = 137 : i += 1
        m_sKeywords(i).sKeyword = "STOP" : m_sKeywords(i).sHashToken = "#zzzzaq#" : m_sKeywords(i).nToken = 144 : i += 1
        m_sKeywords(i).sKeyword = "WAIT" : m_sKeywords(i).sHashToken = "#zzzzas#" : m_sKeywords(i).nToken = 146 : i += 1
        m_sKeywords(i).sKeyword = "LOAD" : m_sKeywords(i).sHashToken = "#zzzzat#" : m_sKeywords(i).nToken = 147 : i += 1
        m_sKeywords(i).sKeyword = "SAVE" : m_sKeywords(i).sHashToken = "#zzzzau#" : m_sKeywords(i).nToken = 148 : i += 1
        m_sKeywords(i).sKeyword = "POKE" : m_sKeywords(i).sHashToken = "#zzzzax#" : m_sKeywords(i).nToken = 151 : i += 1
        m_sKeywords(i).sKeyword = "CONT" : m_sKeywords(i).sHashToken = "#zzzzba#" : m_sKeywords(i).nToken = 154 : i += 1
        m_sKeywords(i).sKeyword = "LIST" : m_sKeywords(i).sHashToken = "#zzzzbb#" : m_sKeywords(i).nToken = 155 : i += 1
        m_sKeywords(i).sKeyword = "OPEN" : m_sKeywords(i).sHashToken = "#zzzzbf#" : m_sKeywords(i).nToken = 159 : i += 1
        m_sKeywords(i).sKeyword = "STEP" : m_sKeywords(i).sHashToken = "#zzzzbp#" : m_sKeywords(i).nToken = 169 : i += 1
        m_sKeywords(i).sKeyword = "THEN" : m_sKeywords(i).sHashToken = "#zzzzbn#" : m_sKeywords(i).nToken = 167 : i += 1
        m_sKeywords(i).sKeyword = "PEEK" : m_sKeywords(i).sHashToken = "#zzzzco#" : m_sKeywords(i).nToken = 194 : i += 1
        m_sKeywords(i).sKeyword = "STR$" : m_sKeywords(i).sHashToken = "#zzzzcq#" : m_sKeywords(i).nToken = 196 : i += 1
        m_sKeywords(i).sKeyword = "CHR$" : m_sKeywords(i).sHashToken = "#zzzzct#" : m_sKeywords(i).nToken = 199 : i += 1
        m_sKeywords(i).sKeyword = "MID$" : m_sKeywords(i).sHashToken = "#zzzzcw#" : m_sKeywords(i).nToken = 202 : i += 1
        m_sKeywords(i).sKeyword = "SPC(" : m_sKeywords(i).sHashToken = "#zzzzbm#" : m_sKeywords(i).nToken = 166 : i += 1
        m_sKeywords(i).sKeyword = "TAB(" : m_sKeywords(i).sHashToken = "#zzzzbj#" : m_sKeywords(i).nToken = 163 : i += 1
        m_sKeywords(i).sKeyword = "END" : m_sKeywords(i).sHashToken = "#zzzzaa#" : m_sKeywords(i).nToken = 128 : i += 1
        m_sKeywords(i).sKeyword = "FOR" : m_sKeywords(i).sHashToken = "#zzzzab#" : m_sKeywords(i).nToken = 129 : i += 1
        m_sKeywords(i).sKeyword = "DIM" : m_sKeywords(i).sHashToken = "#zzzzag#" : m_sKeywords(i).nToken = 134 : i += 1
        m_sKeywords(i).sKeyword = "LET" : m_sKeywords(i).sHashToken = "#zzzzai#" : m_sKeywords(i).nToken = 136 : i += 1
        m_sKeywords(i).sKeyword = "RUN" : m_sKeywords(i).sHashToken = "#zzzzak#" : m_sKeywords(i).nToken = 138 : i += 1
        m_sKeywords(i).sKeyword = "REM" : m_sKeywords(i).sHashToken = "#zzzzap#" : m_sKeywords(i).nToken = 143 : i += 1
        m_sKeywords(i).sKeyword = "DEF" : m_sKeywords(i).sHashToken = "#zzzzaw#" : m_sKeywords(i).nToken = 150 : i += 1
        m_sKeywords(i).sKeyword = "CLR" : m_sKeywords(i).sHashToken = "#zzzzbc#" : m_sKeywords(i).nToken = 156 : i += 1
        m_sKeywords(i).sKeyword = "CMD" : m_sKeywords(i).sHashToken = "#zzzzbd#" : m_sKeywords(i).nToken = 157 : i += 1
        m_sKeywords(i).sKeyword = "SYS" : m_sKeywords(i).sHashToken = "#zzzzbe#" : m_sKeywords(i).nToken = 158 : i += 1
        m_sKeywords(i).sKeyword = "GET" : m_sKeywords(i).sHashToken = "#zzzzbh#" : m_sKeywords(i).nToken = 161 : i += 1
        m_sKeywords(i).sKeyword = "NEW" : m_sKeywords(i).sHashToken = "#zzzzbi#" : m_sKeywords(i).nToken = 162 : i += 1
        m_sKeywords(i).sKeyword = "NOT" : m_sKeywords(i).sHashToken = "#zzzzbo#" : m_sKeywords(i).nToken = 168 : i += 1
        m_sKeywords(i).sKeyword = "AND" : m_sKeywords(i).sHashToken = "#zzzzbv#" : m_sKeywords(i).nToken = 175 : i += 1
        m_sKeywords(i).sKeyword = "SGN" : m_sKeywords(i).sHashToken = "#zzzzca#" : m_sKeywords(i).nToken = 180 : i += 1
        m_sKeywords(i).sKeyword = "INT" : m_sKeywords(i).sHashToken = "#zzzzcb#" : m_sKeywords(i).nToken = 181 : i += 1
        m_sKeywords(i).sKeyword = "ABS" : m_sKeywords(i).sHashToken = "#zzzzcc#" : m_sKeywords(i).nToken = 182 : i += 1
        m_sKeywords(i).sKeyword = "USR" : m_sKeywords(i).sHashToken = "#zzzzcd#" : m_sKeywords(i).nToken = 183 : i += 1
        m_sKeywords(i).sKeyword = "FRE" : m_sKeywords(i).sHashToken = "#zzzzce#" : m_sKeywords(i).nToken = 184 : i += 1
        m_sKeywords(i).sKeyword = "POS" : m_sKeywords(i).sHashToken = "#zzzzcf#" : m_sKeywords(i).nToken = 185 : i += 1
        m_sKeywords(i).sKeyword = "SQR" : m_sKeywords(i).sHashToken = "#zzzzcg#" : m_sKeywords(i).nToken = 186 : i += 1
        m_sKeywords(i).sKeyword = "RND" : m_sKeywords(i).sHashToken = "#zzzzch#" : m_sKeywords(i).nToken = 187 : i += 1
        m_sKeywords(i).sKeyword = "LOG" : m_sKeywords(i).sHashToken = "#zzzzci#" : m_sKeywords(i).nToken = 188 : i += 1
        m_sKeywords(i).sKeyword = "EXP" : m_sKeywords(i).sHashToken = "#zzzzcj#" : m_sKeywords(i).nToken = 189 : i += 1
        m_sKeywords(i).sKeyword = "COS" : m_sKeywords(i).sHashToken = "#zzzzck#" : m_sKeywords(i).nToken = 190 : i += 1
        m_sKeywords(i).sKeyword = "SIN" : m_sKeywords(i).sHashToken = "#zzzzcl#" : m_sKeywords(i).nToken = 191 : i += 1
        m_sKeywords(i).sKeyword = "TAN" : m_sKeywords(i).sHashToken = "#zzzzcm#" : m_sKeywords(i).nToken = 192 : i += 1
        m_sKeywords(i).sKeyword = "ATN" : m_sKeywords(i).sHashToken = "#zzzzcn#" : m_sKeywords(i).nToken = 193 : i += 1
        m_sKeywords(i).sKeyword = "LEN" : m_sKeywords(i).sHashToken = "#zzzzcp#" : m_sKeywords(i).nToken = 195 : i += 1
        m_sKeywords(i).sKeyword = "VAL" : m_sKeywords(i).sHashToken = "#zzzzcr#" : m_sKeywords(i).nToken = 197 : i += 1
        m_sKeywords(i).sKeyword = "ASC" : m_sKeywords(i).sHashToken = "#zzzzcs#" : m_sKeywords(i).nToken = 198 : i += 1
        ' Two-letter entries come late so that longer entries containing the same letters, such as
        ' GOTO and GOSUB for GO, or STOP for TO, are handed out earlier by GetNextHashAndToken.
        m_sKeywords(i).sKeyword = "GO" : m_sKeywords(i).sHashToken = "#zzzzcy#" : m_sKeywords(i).nToken = 203 : i += 1
        m_sKeywords(i).sKeyword = "IF" : m_sKeywords(i).sHashToken = "#zzzzal#" : m_sKeywords(i).nToken = 139 : i += 1
        m_sKeywords(i).sKeyword = "TO" : m_sKeywords(i).sHashToken = "#zzzzbk#" : m_sKeywords(i).nToken = 164 : i += 1
        m_sKeywords(i).sKeyword = "ON" : m_sKeywords(i).sHashToken = "#zzzzar#" : m_sKeywords(i).nToken = 145 : i += 1
        m_sKeywords(i).sKeyword = "FN" : m_sKeywords(i).sHashToken = "#zzzzbl#" : m_sKeywords(i).nToken = 165 : i += 1
        m_sKeywords(i).sKeyword = "OR" : m_sKeywords(i).sHashToken = "#zzzzbw#" : m_sKeywords(i).nToken = 176 : i += 1
        m_sKeywords(i).sKeyword = "+" : m_sKeywords(i).sHashToken = "#zzzzbq#" : m_sKeywords(i).nToken = 170 : i += 1
        m_sKeywords(i).sKeyword = "-" : m_sKeywords(i).sHashToken = "#zzzzbr#" : m_sKeywords(i).nToken = 171 : i += 1
        m_sKeywords(i).sKeyword = "*" : m_sKeywords(i).sHashToken = "#zzzzbs#" : m_sKeywords(i).nToken = 172 : i += 1
        m_sKeywords(i).sKeyword = "/" : m_sKeywords(i).sHashToken = "#zzzzbt#" : m_sKeywords(i).nToken = 173 : i += 1
        m_sKeywords(i).sKeyword = "^" : m_sKeywords(i).sHashToken = "#zzzzbu#" : m_sKeywords(i).nToken = 174 : i += 1
        m_sKeywords(i).sKeyword = ">" : m_sKeywords(i).sHashToken = "#zzzzbx#" : m_sKeywords(i).nToken = 177 : i += 1
        m_sKeywords(i).sKeyword = "=" : m_sKeywords(i).sHashToken = "#zzzzby#" : m_sKeywords(i).nToken = 178 : i += 1
        m_sKeywords(i).sKeyword = "<" : m_sKeywords(i).sHashToken = "#zzzzbz#" : m_sKeywords(i).nToken = 179 : i += 1
        m_sKeywords(i).sKeyword = "{pi}" : m_sKeywords(i).sHashToken = "#zzzzez#" : m_sKeywords(i).nToken = 255 : i += 1
        ' ":" and ";" carry token values below 128, unlike the entries above, so GetTokenString
        ' maps bytes 58 and 59 back to these characters.
        m_sKeywords(i).sKeyword = ":" : m_sKeywords(i).sHashToken = "#zzzzcx#" : m_sKeywords(i).nToken = 58 : i += 1
        m_sKeywords(i).sKeyword = ";" : m_sKeywords(i).sHashToken = "#zzzzcz#" : m_sKeywords(i).nToken = 59 : i += 1
        ' Sentinel that ends the table: FindToken returns -1 on reaching it and
        ' GetNextHashAndToken reports the end there, so every real keyword must be added above
        ' this line.
        m_sKeywords(i).sKeyword = "LAST_TOKEN" : m_sKeywords(i).sHashToken = "LAST_TOKEN" : m_sKeywords(i).nToken = 254 : i += 1

    End Sub

    ''' <summary>
    ''' Rebuilds m_cConstants from two parallel settings lists, pairing the name at index i with the
    ''' value at the same index, so cfgCstValues needs at least as many items as cfgCstNames.
    ''' Because the collection is cleared first, a second call replaces the entries rather than
    ''' appending to them.
    ''' </summary>
    Public Sub LoadConstants()
        Dim cConstant As tConstant
        Dim i As Integer
        m_cConstants.Clear()
        For i = 0 To My.Settings.cfgCstNames.Count - 1 Step 1
            cConstant = New tConstant()
            cConstant.sConstant = My.Settings.cfgCstNames.Item(i)
            cConstant.sValue = My.Settings.cfgCstValues.Item(i)
            m_cConstants.Add(cConstant)
        Next i
    End Sub

    ''' <summary>
    ''' Linear search of m_cConstants by name. Thanks to Option Compare Text the match ignores case,
    ''' and when names are duplicated the first one loaded wins. Returns True with szValue set to
    ''' the stored value, or False with szValue empty.
    ''' </summary>
    Public Function IsConstant(szConst As String, ByRef szValue As String) As Boolean
        Dim bRet As Boolean = False
        Dim cConstant As New tConstant

        ' Init return value
        szValue = ""

        ' Loop in array
        For Each cConstant In m_cConstants
            If cConstant.sConstant = szConst Then
                bRet = True
                szValue = cConstant.sValue
                Exit For
            End If
        Next
        Return bRet
    End Function

    ''' <summary>
    ''' Pairs each string of the cfgScreenCodeStrings setting, by position, with a fixed byte code,
    ''' so the setting must hold at least 36 strings in this exact order. It then writes the
    ''' "LAST_CODE" sentinel with code 255, which every screen-code lookup stops on.
    ''' </summary>
    Public Sub LoadScreenCodes()
        Dim i As Integer

        i = 0
        ' Screen codes
        ' Do not modify the following array, it is standard
        ' to any C64 system.
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 17 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 18 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 19 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 28 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 29 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 30 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 31 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 32 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 5 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 129 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 133 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 134 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 135 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 136 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 137 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 138 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 139 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 140 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 144 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 145 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 146 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 147 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 148 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 149 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 150 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 151 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 152 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 153 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 154 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 155 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 156 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 157 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 158 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 159 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 14 : i += 1
        m_ScreenCodes(i).sScreenCode = My.Settings.cfgScreenCodeStrings(i) : m_ScreenCodes(i).nCode = 142 : i += 1
        m_ScreenCodes(i).sScreenCode = "LAST_CODE" : m_ScreenCodes(i).nCode = 255
    End Sub

    ''' <summary>
    ''' Maps a screen-code string to its byte code with a case-insensitive search. A string that is
    ''' not in the table is parsed as a number once the sentinel is reached: the first character is
    ''' dropped and Val reads the leading digits. For example "{200}" gives Val("200}") = 200, which
    ''' is the form GetScreenCodeString produces for unknown codes.
    ''' </summary>
    Public Function GetScreenCode(ByVal szScreenCode As String) As Integer
        Dim i As Integer
        Dim bFound As Boolean
        Dim nCode As Integer

        i = 0
        bFound = False
        Do
            If StrComp(m_ScreenCodes(i).sScreenCode, szScreenCode, vbTextCompare) = 0 Then
                nCode = m_ScreenCodes(i).nCode
                bFound = True
            End If
            ' This branch takes effect only when no earlier entry matched, because a match already
            ' ends the loop. Callers must pass at least one character, since Right is given Len -
            ' 1.
            If m_ScreenCodes(i).sScreenCode = "LAST_CODE" Then
                bFound = True
                nCode = CInt(Val(Right(szScreenCode, Len(szScreenCode) - 1)))
                ' If case of %%,"," or %%,";", compress for filename
                If nCode = 0 Then
                    nCode = -1
                End If
            End If
            i += 1
        Loop Until bFound = True

        Return nCode

    End Function

    ''' <summary>
    ''' Reverse of GetScreenCode: finds the first entry whose nCode equals the byte and returns its
    ''' string. With bBraces False the first and last characters are removed, so a stored "{X}"
    ''' would become "X".
    ''' </summary>
    Public Function GetScreenCodeString(byScreenCode As Byte, Optional bBraces As Boolean = True) As String
        Dim bFound As Boolean
        Dim szRet As String
        Dim i As Integer

        szRet = ""
        i = 0
        bFound = False
        Do
            If m_ScreenCodes(i).nCode = byScreenCode Then
                bFound = True
                ' Found
                If bBraces = True Then
                    szRet = m_ScreenCodes(i).sScreenCode
                Else
                    ' Trim braces if asked
                    szRet = m_ScreenCodes(i).sScreenCode
                    ' Left drops the last character and Right then drops the first; stored strings
                    ' must be at least two characters long for this trim.
                    szRet = Left(szRet, Len(szRet) - 1)
                    szRet = Right(szRet, Len(szRet) - 1)
                End If
            End If
            ' Fallback when nothing matched: byte 200, for example, gives "{200}" whatever bBraces
            ' is. Byte 255 first matches the sentinel's own code and is then overwritten here, so
            ' it also yields "{255}".
            If m_ScreenCodes(i).sScreenCode = "LAST_CODE" Then
                bFound = True
                szRet = "{" & byScreenCode & "}"
            End If
            i += 1
        Loop Until bFound = True

        Return szRet

    End Function

    ''' <summary>
    ''' Case-insensitive lookup from keyword text to token number; "print", for example, gives 153.
    ''' Text not in the table gives -1 once the "LAST_TOKEN" sentinel is reached. Because the
    ''' sentinel test runs after the match test, "LAST_TOKEN" itself also returns -1.
    ''' </summary>
    Public Function FindToken(szToken As String) As Integer

        Dim i As Integer
        Dim bFound As Boolean
        Dim nCode As Integer


        i = 0
        bFound = False
        Do
            If StrComp(m_sKeywords(i).sKeyword, szToken, vbTextCompare) = 0 Then
                nCode = m_sKeywords(i).nToken
                bFound = True
            End If
            If m_sKeywords(i).sKeyword = "LAST_TOKEN" Then
                nCode = -1
                bFound = True
            End If
            i += 1
        Loop Until bFound = True

        Return nCode

    End Function

    ''' <summary>
    ''' Lookup from token number to keyword text. It scans all 256 slots rather than stopping at the
    ''' sentinel and returns the first keyword whose nToken equals byCode; 153, for example, gives
    ''' "PRINT". The result stays empty if the scan ends without a match.
    ''' </summary>
    Public Function GetTokenString(ByVal byCode As Byte) As String

        Dim i As Integer
        Dim bFound As Boolean
        Dim szString As String

        szString = ""
        i = 0
        bFound = False
        Do
            If byCode = m_sKeywords(i).nToken Then
                szString = m_sKeywords(i).sKeyword
                bFound = True
            End If
            i += 1
        Loop Until bFound = True Or i > 255

        Return szString

    End Function

    ''' <summary>
    ''' Starts a walk over the keyword table by resetting the cursor and returning entry 0 without
    ''' advancing, so the next GetNextHashAndToken call returns entry 0 again before moving on.
    ''' </summary>
    Public Sub GetFirstHashAndToken(ByRef sToken As String, ByRef sHashToken As String)

        m_nTokenIndex = 0
        sToken = m_sKeywords(m_nTokenIndex).sKeyword
        sHashToken = m_sKeywords(m_nTokenIndex).sHashToken

    End Sub

    ''' <summary>
    ''' Returns the entry under the cursor, advances the cursor and yields False. Once the cursor is
    ''' on the sentinel it yields True with both outputs empty and stays there, so callers loop
    ''' until True. After GetFirstHashAndToken, calls yield RESTORE, RETURN and so on, and the 80th
    ''' call returns True.
    ''' </summary>
    Public Function GetNextHashAndToken(ByRef sToken As String, ByRef sHashToken As String) As Boolean
        Dim bLast As Boolean

        If m_sKeywords(m_nTokenIndex).sKeyword = "LAST_TOKEN" Then
            bLast = True
            sToken = ""
            sHashToken = ""
        Else
            bLast = False
            sToken = m_sKeywords(m_nTokenIndex).sKeyword
            sHashToken = m_sKeywords(m_nTokenIndex).sHashToken
            m_nTokenIndex += 1
        End If
        Return bLast

    End Function
    ''' <summary>
    ''' Tells whether a byte appears in the screen-code table. The scan stops on nCode 255, the
    ''' sentinel's code, so byte 255 always gives False.
    ''' </summary>
    Public Function IsScreenCode(ByVal byCode As Byte) As Boolean
        Dim bRet As Boolean
        Dim i As Int32

        ' Init return value
        bRet = False

        ' Look in array
        i = 0
        While m_ScreenCodes(i).nCode <> 255
            If m_ScreenCodes(i).nCode = byCode Then
                bRet = True
                Exit While
            End If
            i = i + 1
        End While

        Return bRet
    End Function
End Class
