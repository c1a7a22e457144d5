Module Crypt


    '*******************************************************************************
    'Purpose:  Crypts a text string using a password. Enhanced algorithm ver 1.1
    'Inputs:   texti, the input plaintext
    '          salasana, the password
    'Outputs:  Returns the ciphertext
    '*******************************************************************************
    Function Crypt(ByVal texti As String, ByVal salasana As String) As String


        Dim encryptedText As String = ""
        Dim letter As Integer
        Dim passwordValue As Integer
        Dim rotationConstant As Double
        Dim rotationCycle As Integer
        Dim index1 As Integer
        Dim index2 As Integer

        On Error Resume Next


        'Loop the password and count the ascii char values and sum to get the passwordvalue
        For index1 = 1 To Len(salasana)
            passwordValue = Asc(Mid$(salasana, index1, 1))
            rotationConstant = rotationConstant + passwordValue
        Next
        'Avoid too high password values
        rotationConstant = (Int((((rotationConstant * 0.1) / 6))))
        salasana = CStr(rotationConstant)
        rotationCycle = 0
        For index2 = 1 To Len(texti)
            letter = Asc(Mid$(texti, index2, 1)) 'Each letter is handled separately
            rotationCycle = rotationCycle + 1   'Rotation cycle determines the shift
            If rotationCycle = 6 Then
                rotationCycle = 0
            End If
            rotationConstant = 0
            'Shift values change according to the rotationcycle
            If rotationCycle = 0 Then
                rotationConstant = letter - (CDbl(salasana) - 2)
            End If
            If rotationCycle = 1 Then
                rotationConstant = letter + (CDbl(salasana) - 5)
            End If
            If rotationCycle = 2 Then
                rotationConstant = letter - (CDbl(salasana) - 4)
            End If
            If rotationCycle = 3 Then
                rotationConstant = letter + (CDbl(salasana) - 2)
            End If
            If rotationCycle = 4 Then
                rotationConstant = letter - (CDbl(salasana) - 3)
            End If
            If rotationCycle = 5 Then
                rotationConstant = letter + (CDbl(salasana) - 5)
            End If

            rotationConstant = rotationConstant + rotationCycle 'Rotationcycle is added to the shift to prevent hacking with freq analysis
            encryptedText = encryptedText & Chr(CInt(rotationConstant))
        Next
        Return encryptedText
    End Function
    '*******************************************************************************
    'Purpose:  Decrypts a text string using a password. Enhanced algorithm ver 1.1
    'Inputs:   texti, the input ciphertext
    '          salasana, the password
    'Outputs:  Returns the plain text
    '*******************************************************************************
    Function DeCrypt(ByVal texti As String, ByVal salasana As String) As String


        Dim encryptedText As String = ""
        Dim letter As Integer
        Dim passwordValue As Integer
        Dim rotationConstant As Double
        Dim rotationCycle As Integer
        Dim index1 As Integer
        Dim index2 As Integer

        On Error Resume Next
        'Loop the password and count the ascii char values and sum to get the passwordvalue
        For index1 = 1 To Len(salasana)
            passwordValue = Asc(Mid$(salasana, index1, 1))
            rotationConstant = rotationConstant + passwordValue
        Next
        'Avoid too high password values
        rotationConstant = (Int((((rotationConstant * 0.1) / 6))))
        salasana = CStr(rotationConstant)
        rotationCycle = 0
        For index2 = 1 To Len(texti)
            letter = Asc(Mid$(texti, index2, 1)) 'Each letter is handled separately
            rotationCycle = rotationCycle + 1 'Rotation cycle determines the shift
            If rotationCycle = 6 Then
                rotationCycle = 0
            End If
            rotationConstant = 0
            'Shift values change according to the rotationcycle
            If rotationCycle = 0 Then
                rotationConstant = letter + (CDbl(salasana) - 2)
            End If
            If rotationCycle = 1 Then
                rotationConstant = letter - (CDbl(salasana) - 5)
            End If
            If rotationCycle = 2 Then
                rotationConstant = letter + (CDbl(salasana) - 4)
            End If
            If rotationCycle = 3 Then
                rotationConstant = letter - (CDbl(salasana) - 2)
            End If
            If rotationCycle = 4 Then
                rotationConstant = letter + (CDbl(salasana) - 3)
            End If
            If rotationCycle = 5 Then
                rotationConstant = letter - (CDbl(salasana) - 5)
            End If
            'Rotationcycle is subtracted from the shift to prevent hacking with freq analysis
            rotationConstant = rotationConstant - rotationCycle
            encryptedText = encryptedText & Chr(CInt(rotationConstant))
        Next
        Return encryptedText
    End Function
End Module
