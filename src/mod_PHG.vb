''' <summary>
''' Builds a PHG string and a readable Winlink summary from the power, height and gain selections on
''' frmMain, storing every value in PHGData and writing both results to text boxes. Each selected
''' list index becomes one PHG character.
''' </summary>
Module mod_PHG
    Sub calc_PHG()
        With PHGData

            ' The Winlink power is the index squared; index 3 gives 9.
            .Power = frmMain.lstPower.SelectedIndex : .WL_Power = .Power * .Power
            .Height = frmMain.lstHeight.SelectedIndex
            Dim Height As Long = 5
            ' Each pass stores twice the running value and then doubles it, so index 0 gives 10
            ' and index 2 gives 40.
            For i As Integer = 0 To frmMain.lstHeight.SelectedIndex
                .WL_Height = Height * 2 : Height = Height + Height
            Next
            ' Indexes above 9 become the character after the digit 9, so 10 gives Chr(58) and
            ' Height stays one character.
            If .Height > 9 Then .Height = Chr(57 + CInt(.Height) - 9)
            .Gain = frmMain.lstGain.SelectedIndex : .WL_Gain = frmMain.lstGain.SelectedIndex
            Select Case .Direction
                Case 0 : .WL_Direction = "000"
                Case 1 : .WL_Direction = "045"
                Case 2 : .WL_Direction = "090"
                Case 3 : .WL_Direction = "135"
                Case 4 : .WL_Direction = "180"
                Case 5 : .WL_Direction = "225"
                Case 6 : .WL_Direction = "270"
                Case 7 : .WL_Direction = "315"
                Case 8 : .WL_Direction = "360"
            End Select
            .PHGText = "PHG" & .Power & .Height & .Gain & .Direction
            frmMain.txtPHGNormal.Text = .PHGText


            frmMain.txtPHGWinlink.Text = "Power = " & .WL_Power & vbCrLf _
                                                         & "Height = " & .WL_Height & vbCrLf _
                                                         & "Gain = " & .WL_Gain & vbCrLf _
                                                         & "Direction = " & .WL_Direction
        End With
    End Sub

End Module
