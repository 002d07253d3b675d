''' <summary>
''' Scans XML-like text without parsing it. GetXMLTag finds the Index-th occurrence of a named tag
''' whose attribute text matches a '*' wildcard pattern through MacroEqual. It returns that tag's
''' inner text and end position. ReplaceUml transliterates German umlauts.
''' </summary>
Module modFunctions

    ''' <summary>
    ''' The argument is rewritten in place as well as returned.
    ''' </summary>
    Public Function ReplaceUml(ByRef strSource) As String
        strSource = Replace(strSource, "ä", "ae")
        strSource = Replace(strSource, "ö", "oe")
        strSource = Replace(strSource, "ü", "ue")
        strSource = Replace(strSource, "Ä", "Ae")
        strSource = Replace(strSource, "Ö", "Oe")
        strSource = Replace(strSource, "Ü", "Ue")
        Return strSource
    End Function

    Public Function GetXMLTag(ByRef strXML As String, ByVal name As String, ByVal Attributes As String, ByRef retAttribute As String, Optional ByVal Index As Integer = 0, Optional ByVal beginchar As Integer = 0, Optional ByRef ending As Integer = Nothing) As Object
        Dim start, tempstart, mynext, quote, attributeText, ret
        Dim i As Integer
        ret = Nothing
        tempstart = beginchar
        ' A non-matching tag decrements i, so only matching tags count toward Index.
        For i = 0 To Index
            mynext = InStr(tempstart + 1, strXML, "<" & name & " ")
            tempstart = InStr(tempstart + 1, strXML, "<" & name & ">") 'sucht in tempstart vorkommen des tags in strXML
            start = tempstart
            ' Takes whichever comes first, the tag with attributes or the bare tag; e.g. mynext 10
            ' and tempstart 40 give start 10.
            If (mynext < tempstart) And (mynext > 0) Or (tempstart = 0) Then start = mynext
            If start = 0 Then
                Return ret
            Else
                ' For '<a x=1>' this yields ' x=1' with its leading space; for '<a>' it is empty.
                attributeText = Mid(strXML, start + Len(name) + 1, InStr(start, strXML, ">") - start - Len(name) - 1)
            End If
            If start = 0 Then Return ret
            start = start + Len(name) + Len(attributeText) + 2
            tempstart = start

            If Not MacroEqual(attributeText, Attributes) Then
                i = i - 1
            End If
        Next
        tempstart = InStr(start, strXML, "</" & name & ">")
        ending = tempstart
        If tempstart = 0 Then
            GetXMLTag = ""
        Else
            ret = Mid(strXML, start, tempstart - start)
        End If
        ' retAttribute arrives as an attribute name and leaves as its value, using whatever quote
        ' character follows '='. It stays unchanged when the name is absent.
        start = InStr(1, attributeText, retAttribute)
        If start > 0 Then
            On Error GoTo AttributeErr
            tempstart = start + Len(retAttribute) + 1
            quote = Mid(attributeText, tempstart, 1)
            mynext = InStr(tempstart + 1, attributeText, quote)
            retAttribute = Mid(attributeText, tempstart + 1, mynext - tempstart - 1)
        End If
AttributeErr:
        Return ret
    End Function

    Public Function MacroEqual(ByVal str1 As String, ByVal str2 As String) As Boolean
        Dim mylist, i
        Dim tempstartpos As Integer
        Dim myret As Boolean
        If str2 = "" Then Return True
        If str1 = "" And Not str2 = "" Then Return False
        ' Pieces must occur in order. The first must sit at position 1 unless the pattern starts
        ' with '*', and the last must end the string unless the pattern ends with '*'.
        mylist = Split(str2, "*")
        tempstartpos = 1
myret = True
        For i = 0 To UBound(mylist)
            tempstartpos = InStr(tempstartpos, str1, mylist(i))
            If tempstartpos = 0 Then
myret = False
Exit For
            End If
            If i = 0 And mylist(i) <> "" And tempstartpos <> 1 Then
myret = False
Exit For
            End If
            If i = UBound(mylist) And mylist(i) <> "" And tempstartpos + Len(mylist(i)) - 1 < Len(str1) Then
myret = False
End if
        Next
Return myret
    End Function

End Module
