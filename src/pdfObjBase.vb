''' <summary>
''' Builds the text of single PDF objects (fonts, the page tree, pages, resource dictionaries and
''' content streams) on a shared base that carries an object number, a name and links to other
''' objects. A caller numbers objects with setID, then links them by name with linkToParent or
''' linkToResource, then calls each print to hand the finished "N 0 obj ... endobj" text to
''' General.GlobalErrors.IOT. Links copy the target's ID at the time of the call, so targets must be
''' numbered before anything links to them. The pdfFormat module formats numbers and escapes strings
''' for content streams.
''' </summary>
Public Class pdfObjBase
Public resourceID As Integer
Public parentID As Integer
Public ID As Integer
Public addMeToPageKid As Integer
Public name As String

Public Sub New()
    resourceID = 0
    parentID = 0
    ID = 0
    addMeToPageKid = 0
    name = "NULL"
End Sub

''' <summary>
''' Returns the next free number so that numbering can be chained, for example n = a.setID(n): n = 3
''' gives a the ID 3 and leaves n at 4.
''' </summary>
Public Function setID(ByVal inID As Integer) As Integer
    ID = inID
    Return inID + 1
End Function

''' <summary>
''' Uses late binding on the elements of inList, which need name and ID members. The first element
''' whose name matches wins.
''' </summary>
Public Function IDwithName(ByVal theName As String, ByVal inList As Object) As Integer
    'note: the input "inList" should be a List
    'the input "theName" is a string
    Dim returnVal As Integer
    For Each myObject In inList
        If theName = myObject.name Then
            returnVal = myObject.ID
            GoTo gotReturnVal
        End If
    Next
    ' Reached only when nothing matched. It shows a message box that lists the searched names, and
    ' the function then returns 0, the default value of returnVal.
    Dim ErrMessage As String = ""
    ErrMessage += "Failure during IDwithName, name = " + theName + Chr(10)
    'search failed. Provide some help....
    ErrMessage += "Here is the searched list: " + Chr(10)
    For Each myObject In inList
        ErrMessage += myObject.name
    Next
    MsgBox(ErrMessage)
gotReturnVal:
    Return returnVal
End Function


''' <summary>
''' Stores the ID found at this moment. Renumbering the target later does not update resourceID.
''' </summary>
Public Sub linkToResource(ByVal theName As String, ByVal inList As Object)
    resourceID = IDwithName(theName, inList)
End Sub

Public Sub linkToParent(ByVal theName As String, ByVal inList As Object)
    parentID = IDwithName(theName, inList)
End Sub
End Class

Public Class pdfObjFont
Inherits pdfObjBase

Public Sub New(ByVal _name As String)
    name = _name
End Sub

Public Sub print(ByVal UnitID As Integer)
    Dim Retn As String = Chr(10)
    Dim OneChunk As String = Retn
    OneChunk += "% ------------------------------------- font object (" + name + ")" + Retn
    OneChunk += CStr(ID) + "  0 obj" + Retn
    OneChunk += " <<" + Retn
    OneChunk += "/Type /Font " + Retn
    OneChunk += "/Subtype /Type1 " + Retn
    OneChunk += "/BaseFont /" + name + Retn
    OneChunk += " >>" + Retn
    OneChunk += "endobj" + Retn
    OneChunk += "% -------------------------------------------------" + Retn
    General.GlobalErrors.IOT(2, UnitID, OneChunk)
End Sub
End Class

Public Class pdfObjPage
Inherits pdfObjBase

Public kids As New List(Of Integer)
Public Sub New(ByVal _name As String)
    name = _name
End Sub

''' <summary>
''' Writes a /Pages node. Each kid ID becomes an indirect reference, for example kids 4 and 7 give
''' "/Kids [4 0 R 7 0 R]" and "/Count 2".
''' </summary>
Public Sub print(ByVal UnitID As Integer)
    'first compile all the kid IDs into a string for inclusion in the "page" object
    Dim KidsList As String = ""
    For i = 0 To kids.Count - 1
        KidsList += CStr(kids(i)) + " 0 R"
        If i < kids.Count - 1 Then KidsList += " "
    Next
    Dim Retn As String = Chr(10)
    Dim OneChunk As String = Retn
    OneChunk += "% ------------------------------------- page object (" + name + ")" + Retn
    OneChunk += CStr(ID) + "  0 obj" + Retn
    OneChunk += "<<" + Retn
    OneChunk += "/Type /Pages" + Retn
    OneChunk += "/Kids [" + KidsList + "]" + Retn
    OneChunk += "/Count " + CStr(kids.Count) + Retn
    OneChunk += ">>" + Retn
    OneChunk += "endobj" + Retn
    OneChunk += "% -------------------------------------------------" + Retn
    General.GlobalErrors.IOT(2, UnitID, OneChunk)
End Sub
End Class

Public Class pdfObjPageKid
Inherits pdfObjBase
Public streamList As New List(Of String)
Public MediaBox As String

Public Sub New(ByVal _name As String, ByVal page As pdfPageLayout)
    name = _name
' Stores only the width and height of the layout, for example " 612 792" for the defaults, so the
' printed MediaBox always starts at the origin.
MediaBox = " " + CStr(page.MediaBox_x) + " " + CStr(page.MediaBox_y)
End Sub

''' <summary>
''' streamList holds the IDs of content stream objects as strings, and they are joined into the
''' /Contents array in list order.
''' </summary>
Public Sub print(ByVal UnitID As Integer)
    Dim Retn As String = Chr(10)
    Dim ContentsList As String = "["
    For i = 0 To streamList.Count - 1
ContentsList += streamList(i) + " 0 R"
        If i < streamList.Count - 1 Then ContentsList += " "
    Next
    ContentsList += " ]"
    Dim OneChunk As String = Retn
    OneChunk += "% -----------------------------------pageKid object (" + name + ")" + Retn
    OneChunk += CStr(ID) + "  0 obj" + Retn
    OneChunk += "<<" + Retn
    OneChunk += "/Type /Page " + Retn
    OneChunk += "/Parent " + CStr(parentID) + " 0 R" + Retn
    OneChunk += "/Resources " + CStr(resourceID) + " 0 R" + Retn
    OneChunk += "/MediaBox [0 0 " + MediaBox + "]" + Retn
    OneChunk += "/Contents " + ContentsList + Retn
    OneChunk += ">>" + Retn
    OneChunk += "endobj" + Retn
    OneChunk += "% -------------------------------------------------" + Retn
    General.GlobalErrors.IOT(2, UnitID, OneChunk)
End Sub
End Class

Public Class pdfObjResource
Inherits pdfObjBase

Public resourceType As New Dictionary(Of String, Dictionary(Of String, Integer))

Public Sub New(ByVal _name As String)
    name = _name
End Sub

''' <summary>
''' Maps each new reference name to the ID of the object whose name is at the same index in
''' listOfObjectNames. The three lists have to line up index by index. Adding a TypeName that is
''' already present throws, because Dictionary.Add rejects duplicate keys.
''' </summary>
Public Sub AddType(ByVal TypeName As String, ByVal listOfNewReferenceNames As List(Of String), ByVal listOfObjectNames As List(Of String), ByRef listOfObjects As List(Of pdfObjFont))
    Dim newDictionary As New Dictionary(Of String, Integer)
    'we need to associate the new name in the context --> with the appropriate ID --> which is found from the corresponding point to the listOfObjectNames
    For i = 0 To listOfObjects.Count - 1
        newDictionary.Add(listOfNewReferenceNames(i), IDwithName(listOfObjectNames(i), listOfObjects))
    Next
    resourceType.Add(TypeName, newDictionary)
End Sub

Public Sub AddTypeSingleEntry(ByVal TypeName)
    resourceType.Add(TypeName, New Dictionary(Of String, Integer))
End Sub

Public Sub print(ByVal UnitID As Integer)
    Dim Retn As String = Chr(10)
    Dim OneChunk As String = Retn
    OneChunk += "% --------------------------------- resource object (" + name + ")" + Retn
    OneChunk += CStr(ID) + "  0 obj" + Retn
    OneChunk += "<< " + Retn
    For Each itemName As String In resourceType.Keys
        ' A type with entries is written as a sub-dictionary, for example "/Font << /F1 5 0 R
        ' >>". A type with no entries is written as just "/" followed by its name.
        If resourceType(itemName).Count > 0 Then
            OneChunk += "/" + itemName + " << "
            For Each subnames As String In resourceType(itemName).Keys
                OneChunk += "/" + subnames + " " + CStr(resourceType(itemName)(subnames)) + " 0 R "
            Next
            OneChunk += " >> " + Retn
        Else
            OneChunk += "/" + itemName + Retn
        End If
    Next
    OneChunk += ">> " + Retn
    OneChunk += "endobj" + Retn
    OneChunk += "% -------------------------------------------------" + Retn
    General.GlobalErrors.IOT(2, UnitID, OneChunk)
End Sub
End Class

Public Class pdfObjStream
Inherits pdfObjBase
Public toPrint As String = "NULL"
Public Sub New()
End Sub

Public Sub SetTextOutput(ByVal _addMeToPageKid As String, ByVal _name As String, ByVal Font As String, ByVal Size As String, ByVal _position As String, ByVal _Text As String)
    name = _name
    Dim Retn As String = Chr(10)
    ' Builds one text block: select the font and size, move to _position (an "x y" string), show
    ' the text and end the block. The text is inserted as given, without escaping.
    toPrint = "BT /" + Font + " " + Size + " Tf " + _position + " Td (" + _Text + ")Tj ET" + Retn
    addMeToPageKid = CInt(_addMeToPageKid)
End Sub

Public Sub SetAssembledTextOutput(ByVal _addMeToPageKid As String, ByVal _name As String, ByVal _fullyAssembledStream As String)
    name = _name
    toPrint = _fullyAssembledStream
    ' CInt throws if _addMeToPageKid is not numeric text.
    addMeToPageKid = CInt(_addMeToPageKid)
End Sub

Public Sub print(ByVal UnitID As Integer)
    Dim Retn As String = Chr(10)
    Dim OneChunk As String = Retn
    OneChunk += "% ------------------------------------stream object (" + name + ")" + Retn
    OneChunk += CStr(ID) + " 0 obj" + Retn
    ' Len counts characters, so /Length matches the byte count only while toPrint holds
    ' single-byte characters.
    OneChunk += "<< /Length " + CStr(Len(toPrint)) + ">>" + Retn
    OneChunk += "stream" + Retn
    OneChunk += toPrint + Retn
    OneChunk += "endstream" + Retn
    OneChunk += "endobj" + Retn
    OneChunk += "% -------------------------------------------------" + Retn
    General.GlobalErrors.IOT(2, UnitID, OneChunk)
End Sub
End Class

''' <summary>
''' Numbers and text as a PDF content stream takes them: numbers with a decimal point whatever the
''' culture, and "\", "(" and ")" escaped inside a string literal.
''' </summary>
Public Module pdfFormat
Public Function pdfNum(ByVal v As Single) As String
    ' The invariant culture always uses a point, so 1.5 becomes "1.5" even where the current
    ' culture would write "1,5".
    Return v.ToString(Globalization.CultureInfo.InvariantCulture)
End Function

Public Function pdfString(ByVal s As String) As String
    If s Is Nothing Then Return ""
    ' Backslashes are escaped first so that the backslashes added for the parentheses are not
    ' doubled. For example "a(b)" becomes "a\(b\)".
    Return s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
End Function
End Module
