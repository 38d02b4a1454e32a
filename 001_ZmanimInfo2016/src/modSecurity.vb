''' <summary>
''' Implements the program's license check by turning a user string into digits and matching them
''' against a built-in list. User_Name_String_To_Number and UserNameToPassword both repeat the input
''' until it is long enough, then mix each character code with a fixed byte table. Check_Password
''' uses the numeric form and records the outcome in the shared Password_Is_True and
''' Dll_License_Stage fields.
''' </summary>
Friend Module modSecurity
    Friend Function User_Name_String_To_Number(ByVal Username As String) As Long
        Dim User As Int16
        Dim UsernameAsciiCodeCurrentCharacterNumber As Int16
        Dim UserNumber As String

        UserNumber = ""

        ' Empty input is replaced by a fixed default string so that the doubling loop below can
        ' terminate.
        If Len(Username) = 0 Then
            Username = "24242454356345*"

        End If

        ' Doubling guarantees at least 20 characters; for example, 7 characters become 14 and then
        ' 28. Only the first 16 are kept, which keeps the 16-digit result within Long.
        Do Until Len(Username) >= 20
            Username = Username & Username
        Loop

        Username = Mid(Username, 1, 16)

        Dim ConvertForAdditionTable() As Byte = {0, _
                                                 2, _
                                                 1, _
                                                 4, _
                                                 6, _
                                                 5, _
                                                 7, _
                                                 9, _
                                                 6, _
                                                 8, _
                                                 0, _
                                                 2, _
                                                 1, _
                                                 4, _
                                                 6, _
                                                 5, _
                                                 7, _
                                                 9, _
                                                 6, _
                                                 8, _
                                                 2}

        ' Each character becomes one decimal digit: its code plus the table entry for its
        ' position, modulo 10, shifted onto '0'..'9' by adding 48. Positions run from 1 to 16, so
        ' table entry 0 and entries past 16 are never read.
        For User = 1 To CInt(Len(Username))

            UsernameAsciiCodeCurrentCharacterNumber = Asc(Mid(Username, User, 1))

            UserNumber = UserNumber & Chr(CInt(48 + (UsernameAsciiCodeCurrentCharacterNumber + ConvertForAdditionTable(User)) Mod 10))
        Next

        ' The string always has exactly 16 digits, and CLng drops any leading zeros.
        Return CLng(UserNumber)

    End Function

    Public Function UserNameToPassword(ByVal Username As String) As String
        Dim User As Int16
        Dim UsernameAsciiCodeCurrentCharacterNumber As Int16
        Dim UsernameAsciiCodeNextCharacterNumber As Int16
        Dim Password As String

        Password = ""

        ' Uses the same default and doubling as above, but keeps 20 characters so that every pair
        ' below is complete.
        If Len(Username) = 0 Then
            Username = "24242454356345*"

        End If

        Do Until Len(Username) >= 20
            Username = Username & Username
        Loop

        Username = Mid(Username, 1, 20)

        Dim ConvertForAdditionTable() As Byte = {21, _
                                                    45, _
                                                    34, _
                                                    46, _
                                                    87, _
                                                    101, _
                                                    117, _
                                                    223, _
                                                    242, _
                                                    255}

        ' Characters are taken in pairs (1-2, 3-4, ... 19-20), so 20 characters yield a
        ' 10-character password. Each pair's two codes plus a table byte, taken modulo 74 and
        ' offset by 47, give a character with a code from 47 to 120.
        For User = 1 To CInt(Len(Username)) Step 2

            UsernameAsciiCodeCurrentCharacterNumber = Asc(Mid(Username, User, 1))

            Try
                UsernameAsciiCodeNextCharacterNumber = Asc(Mid(Username, User + 1, 1))
            Catch ex As Exception

            End Try

            ' Mod applies after the division, so the index is a fractional Double such as 0.5 or
            ' 1.5. It is rounded to the nearest even integer when used (1→0, 3→2, 5→2, 19→9.5 Mod
            ' 9→0), so several pairs share a table entry.
            Password = Password & Chr(CInt(47 + (UsernameAsciiCodeCurrentCharacterNumber + UsernameAsciiCodeNextCharacterNumber + ConvertForAdditionTable(User / 2 Mod 9)) Mod 74))
        Next

        Return Password

    End Function

    ''' <summary>
    ''' Compares the numeric form of the given string with each built-in value. On the first match
    ''' it sets Password_Is_True and Dll_License_Stage and stops; with no match, Password_Is_True
    ''' stays False and Dll_License_Stage keeps its previous value.
    ''' </summary>
    Friend Sub Check_Password(ByVal Password As String)
        Dim Registred(7) As Long
        Dim User As Int16

        Password = Password

        Registred(0) = 2507943301229367
        Registred(1) = 1234566222987532
        Registred(2) = 7646223881809107
        Registred(3) = 8178799400002250
        Registred(4) = 8246578104928407
        Registred(5) = 5010121771755110
        Registred(6) = 5898547221058762
        Registred(7) = 5851120537399118

        ' Reset first so that a failed check never leaves an earlier success standing.
        Password_Is_True = False

        For User = 0 To Registred.Length - 1
            If Registred(User) = User_Name_String_To_Number(Password) Then

                Password_Is_True = True
                Select Case User
                    Case 0
                        Dll_License_Stage = 2
                    Case 1
                        Dll_License_Stage = 2
                    Case 2
                        Dll_License_Stage = 2
                    Case 3

                        Dll_License_Stage = 2

                    Case 4

                        Dll_License_Stage = 2

                    Case 5
                        ' Master
                        Dll_License_Stage = 2
                        ' This entry is accepted only until a fixed cutoff compared against the
                        ' current clock. After that cutoff the match still sets the stage, but the
                        ' flag is turned back off.
                        If Now > #10/31/2010# Then Password_Is_True = False

                    Case 6

                        Dll_License_Stage = 2
                        ' Same time-limited rule as the previous entry, with its own cutoff.
                        If Now > #4/30/2011# Then Password_Is_True = False

                    Case 7
                        Dll_License_Stage = 2
                End Select
                Exit For
            End If
        Next

    End Sub
End Module
