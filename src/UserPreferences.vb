''' <summary>
''' Holds a user's name, company, font, window position, expiry and password, along with per-index
''' popup flags that only the accessors and constructor touch. IO_Prefs(1) loads and IO_Prefs(2)
''' saves the named fields to BELVANEX.ini in a folder under the user's Documents. Both directions
''' open the file through GlobalErrors.Open_File_GetUnitID, move values with GlobalErrors.IOT and
''' close the unit. The file is a run of "$tag" lines, each followed by its value line and ended by
''' "$end". Constructor defaults stay in place for any tag the file lacks.
''' </summary>
Public Class UserPreferences
    Public Name, CompanyName, FontName, FontSize As String
    Public ShowMessages As Boolean
    Public ExpireDate As String
    Public UserPassword As String
    Public TopPosition, LeftPosition As Integer

    ''' <summary>
    ''' Both arrays span indices 0 to 50, and the constructor fills only 1 to 50. Index 0 therefore
    ''' stays False and 0 until it is set. An index outside 0 to 50 passed to the accessors throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private ShowPopup(50) As Boolean
    Private PopupChoices(50) As Integer 'allows preference of no, yes in case popups set to ask

    Public MaxPopups As Integer

    Public Function GetPopup(ByVal i As Integer) As Boolean

        GetPopup = ShowPopup(i)

    End Function
    Public Sub SetShowPopup(ByVal i As Integer, ByVal val As Boolean)

        ShowPopup(i) = val

    End Sub
    Public Function GetPopupChoices(ByVal i As Integer) As Integer

        GetPopupChoices = PopupChoices(i)

    End Function
    Public Sub SetPopupChoices(ByVal i As Integer, ByVal val As Integer)

        PopupChoices(i) = val

    End Sub
    ' 1 for read 2 for write
    Public Sub IO_Prefs(ByVal ioval As Integer)
        Dim line As String

        UserDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        UserDir = UserDir & "\BELVANEX_Net_UserFiles"
        Dim BELVANEX_File As String = UserDir + "\BELVANEX.ini"

        If ioval = 1 Then
            ' When reading and the file is missing, the routine shows a notice and returns before
            ' opening any unit, so every field keeps its current value.
            If Not My.Computer.FileSystem.FileExists(BELVANEX_File) Then
                MsgBox(General.FirstLine & "No BELVANEX.ini found.  If you are a first-time user, that is expected.  ")
                GoTo IO_Exit1
            End If
        End If

        Dim unit As Integer = GlobalErrors.Open_File_GetUnitID(BELVANEX_File, ioval, "IO_Prefs",
                                              General.FirstLine + "Error accessing " + BELVANEX_File + " in " + CurDir(),
                                              General.FirstLine + "Ensure you have proper access to the directory and no one else is accessing that file.  Contact the developer if the problem persists.")

        If ioval = 2 Then
            Try
                ' The form's current Top and Left are copied in first, so the saved position is
                ' the window's position at save time rather than the last loaded one.
                TopPosition = Main.Top
                LeftPosition = Main.Left
                ' Each tag is written immediately before its value, and the read loop depends on
                ' this exact pairing.
                GlobalErrors.IOT(2, unit, "$company_name")
                GlobalErrors.IOT(2, unit, CompanyName)
                GlobalErrors.IOT(2, unit, "$name")
                GlobalErrors.IOT(2, unit, Name)
                GlobalErrors.IOT(2, unit, "$font_name")
                GlobalErrors.IOT(2, unit, FontName)
                GlobalErrors.IOT(2, unit, "$font_size")
                GlobalErrors.IOT(2, unit, FontSize)
                GlobalErrors.IOT(2, unit, "$top_position")
                GlobalErrors.IOT(2, unit, TopPosition)
                GlobalErrors.IOT(2, unit, "$left_position")
                GlobalErrors.IOT(2, unit, LeftPosition)
                GlobalErrors.IOT(2, unit, "$expire_date")
                GlobalErrors.IOT(2, unit, ExpireDate)
                GlobalErrors.IOT(2, unit, "$user_password")
                GlobalErrors.IOT(2, unit, UserPassword)
                GlobalErrors.IOT(2, unit, "$end")
            Catch
                MsgBox("Error writing BELVANEX.ini file")
                GlobalErrors.Close_File_WithUnitID(unit)
            End Try
        End If

        line = ""
        If ioval = 1 Then
            ' Each pass reads one line, and a recognised tag consumes the following line as its
            ' value. Unrecognised lines are skipped, and the loop stops at "$end" or end of file.
            ' For example, the lines "$font_size", "12", "$end" set FontSize to "12" and leave
            ' every other field unchanged.
            Do While Not EOF(unit)
                GlobalErrors.IOT(1, unit, line)
                If line = "$company_name" Then GlobalErrors.IOT(1, unit, CompanyName)
                If line = "$name" Then GlobalErrors.IOT(1, unit, Name)
                If line = "$font_name" Then GlobalErrors.IOT(1, unit, FontName)
                If line = "$font_size" Then GlobalErrors.IOT(1, unit, FontSize)
                If line = "$top_position" Then GlobalErrors.IOT(1, unit, TopPosition)
                If line = "$left_position" Then GlobalErrors.IOT(1, unit, LeftPosition)
                If line = "$expire_date" Then GlobalErrors.IOT(1, unit, ExpireDate)
                If line = "$user_password" Then GlobalErrors.IOT(1, unit, UserPassword)
                If line = "$end" Then Exit Do
            Loop

        End If

        GlobalErrors.Close_File_WithUnitID(unit)

        Exit Sub

IO_Exit1:
        Exit Sub

    End Sub

    Public Sub IO_Prefs(ByVal ioval As Integer, ByVal Unit As Integer)

        If ioval = 2 Then

        End If

        On Error GoTo L0

        Exit Sub

L0:
        MsgBox("Error with I/O to file")
    End Sub

    Public Sub New()
        FontName = "Courier"
        FontSize = "10"
        TopPosition = 0
        LeftPosition = 0
        ShowMessages = True
        Dim i As Integer
        ' With these defaults every popup is shown and its stored choice is 0.
        For i = 1 To 50
            ShowPopup(i) = True

            PopupChoices(i) = 0 'default to No
        Next
    End Sub

End Class
