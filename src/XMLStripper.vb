Option Explicit On
Imports VB = Microsoft.VisualBasic


''' <summary>
''' Turns markup into plain text. Text between tags and the values of content or text attributes
''' come out as words separated by single spaces, with character entities decoded.
''' </summary>
Module XMLStripper

    '*****************************************************************************
    'Name of Function: Function StripMarkup()
    'Function Return Type: String
    'Parameters of function: ByVal p_MarkupText As String
    '****************************************************************************
    'PURPOSE of Fuction:
    ' This function is used to strip XML element tags and attributes from the
    ' supplied XML string
    '****************************************************************************
    Public Function StripMarkup(ByVal p_MarkupText As String) As String
        Dim l_CharPos As Integer
        Dim l_CurChar As String = ""
        Dim l_CurMarkup As String = ""
        Dim l_CurText As String = ""
        Dim l_InTag As Boolean

        Dim l_CurAttrib As String = ""
        Dim l_AttribStart As Integer
        Dim l_AttribEnd As Integer
        Dim l_ReturnString As String = ""

        Dim l_ParsedText As String = ""
        Dim l_TextLength As Integer

        'Remove tabs, carriage returns and double spaces
        p_MarkupText = Replace(p_MarkupText, vbTab, " ")
        ' Only CR+LF pairs become spaces; a lone CR or LF stays in the text.
        p_MarkupText = Replace(p_MarkupText, vbCrLf, " ")
        ' Repeats until the length stops changing, because one pass turns four spaces into two,
        ' not one.
        Do
            l_TextLength = p_MarkupText.Length
            p_MarkupText = Replace(p_MarkupText, "  ", " ")
        Loop Until p_MarkupText.Length = l_TextLength

        'Loop through the characters in the MarkupText looking for tags
        For l_CharPos = 1 To p_MarkupText.Length
            ' Text outside tags builds up in l_CurText and is added to the result only when the
            ' next ">" is reached.
            l_CurChar = Mid(p_MarkupText, l_CharPos, 1)
            Select Case l_CurChar
                Case "<"
                    l_CurMarkup &= l_CurChar
                    l_InTag = True
                Case ">"
                    l_CurMarkup &= l_CurChar
                    l_InTag = False
                    l_CurText = Trim(l_CurText)
                    ' Any non-zero length counts as True, so a run of only whitespace is dropped
                    ' after the Trim.
                    If l_CurText.Length Then
                        l_ReturnString &= l_CurText & " "
                        l_CurText = ""
                    End If
                Case "/"
                    'Ignore closing tags and tags closeed with />
                    If Not l_InTag Then l_CurText &= l_CurChar
                Case "="
                    If l_InTag Then
                        'Eat any spaces before the = sign i.e if tag is <TAG PARA = VAL>
                        'makes sure that the para is PARA not " PARA"
                        l_AttribEnd = l_CharPos
                        ' Steps back past the single space sitting directly before "=", so for <T
                        ' name = "v"> the attribute name is taken as "name".
                        Do
                            l_AttribEnd = l_AttribEnd - 1
                            l_AttribStart = InStrRev(p_MarkupText, " ", l_AttribEnd)
                        Loop While l_AttribStart = l_AttribEnd

                        ' If no space precedes the name, l_CurAttrib keeps its previous value.
                        If l_AttribStart > 0 Then
                            l_CurAttrib = RTrim(VB.Mid(p_MarkupText, l_AttribStart + 1, l_CharPos - l_AttribStart - 1))
                        End If
                    Else
                        l_CurText &= l_CurChar
                    End If
                Case "'", """"
                    If l_InTag Then
                        'Found a starting quote
                        l_AttribEnd = InStr(l_CharPos + 1, p_MarkupText, l_CurChar)
                        Select Case LCase(l_CurAttrib)
                            ' Only content and text attribute values become output. Other quoted
                            ' values are skipped along with their quotes.
                            Case "content", "text"
                                If l_AttribEnd > 0 Then
                                    l_CurText &= VB.Mid(p_MarkupText, l_CharPos + 1, l_AttribEnd - l_CharPos - 1)
                                    l_CurAttrib = ""
                                End If
                        End Select
                        ' Moving the counter to the closing quote skips the quoted value, so "<",
                        ' ">", "=" or "/" inside it are not parsed as markup. A quote with no
                        ' closing quote is passed over alone.
                        If l_AttribEnd > 0 Then l_CharPos = l_AttribEnd
                    Else
                        l_CurText &= l_CurChar
                    End If
                Case Else
                    'If we are in tag then add character to tag name or append to object as appropriate
                    If l_InTag Then
                        l_CurMarkup &= l_CurChar
                    Else
                        'If appending a tag then check for LineBreak/ replacement
                        If l_CurMarkup.Length Then
                            'Look for a line break tag
                            l_CurMarkup = LCase(Replace(l_CurMarkup, " ", ""))
                            If l_CurMarkup = "<linebreak/>" Then
                                l_CurText &= vbCrLf
                            End If
                            'Zero the markup string
                            l_CurMarkup = ""
                        End If
                        l_CurText &= l_CurChar
                    End If
            End Select
        Next
        ' RTrim drops the space added after the last word. Entities are decoded only after
        ' parsing, so an encoded "<" or quote in the text is never read as markup.
        Return ReverseEntities(RTrim(l_ReturnString))
    End Function

    Private Function ReverseEntities(ByVal p_Text As String) As String
        Dim l_SColon As Integer
        Dim l_NCRStart As Integer
        Dim l_CurEntity As String = ""
        Dim l_IsHex As Boolean
        Dim l_FoundET As Boolean
        Do
            l_NCRStart = InStr(l_NCRStart + 1, p_Text, "&#")
            If l_NCRStart > 0 Then
                l_SColon = InStr(l_NCRStart, p_Text, ";")
                If l_SColon > 0 Then
                    l_CurEntity = Mid(p_Text, l_NCRStart + 2, l_SColon - l_NCRStart - 2)
                    ' Only a lowercase "x" marks hex. "&#X41;" fails the digit check and is left
                    ' as it is.
                    If Microsoft.VisualBasic.Left(l_CurEntity, 1) = "x" Then
                        l_IsHex = True
                        l_CurEntity = Mid(l_CurEntity, 2)
                    Else
                        l_IsHex = False
                    End If
                    l_CurEntity = Trim(l_CurEntity)
                    l_FoundET = False
                    Dim l_ECnt As Integer
                    For l_ECnt = 1 To l_CurEntity.Length
                        Select Case LCase(Mid(l_CurEntity, l_ECnt, 1))
                            Case "0" To "9"
                            Case "a" To "f"
                                'Don't reverse entity if hex characters are used in a non hex form
                                If Not l_IsHex Then
                                    l_FoundET = True
                                End If
                            Case Else
                                l_FoundET = True
                        End Select
                        If l_FoundET Then Exit For
                    Next l_ECnt
                    ' If a check fails the entity stays, and the search resumes after it.
                    If Not l_FoundET Then
                        ' Replaces every occurrence of the reference as written, spaces and all, then
                        ' searches again from the start because the text has shrunk. Example: &#65;
                        ' and &#x41; both become "A".
                        p_Text = Replace(p_Text, Mid(p_Text, l_NCRStart, l_SColon - l_NCRStart + 1), ChrW(CInt(VB.IIf(l_IsHex, "&H", "") & l_CurEntity)), 1, -1)
                        l_NCRStart = 0
                    End If
                End If
            Else
                ' The loop ends only here, once no further "&#" remains.
                Exit Do
            End If
        Loop Until l_NCRStart < 0
        p_Text = Replace(p_Text, "&gt;", ">")
        p_Text = Replace(p_Text, "&lt;", "<")
        p_Text = Replace(p_Text, "&apos;", "'")
        p_Text = Replace(p_Text, "&quot;", """")
        ' &amp; is decoded last so "&amp;lt;" yields the literal "&lt;" rather than "<".
        Return Replace(p_Text, "&amp;", "&")
    End Function

End Module
