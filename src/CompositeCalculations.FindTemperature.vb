Partial Module CompositeCalculations
    'Module level variable declarations

    ''' <summary>
    ''' Reads Layer and sets Temperature. FireDist and Temp need ascending entries at indexes 1 to
    ''' 14. Example: depths 20 and 30 with temps 400 and 500 give 450 at Layer 25.
    ''' </summary>
    Private Sub FindTemperature()
        On Error GoTo Err_Handler
        Dim i As Int16

        'The function looks through the temp array to find the appropriate temp for the layer
        If Layer <= 300 Then
            'Check each pair of neighbouring elements, starting with element 1
            For i = 1 To 13
                'The layer is greater than the low level and less than the
                'high level so interpolate between the 2 layers
                If (Layer >= FireDist(i) And Layer <= FireDist(i + 1)) Then
                    'Take the low temp and add the correct proportion of the high -
                    'the low ie Temp(i)+(0 to Temp(i+1)-Temp(i))*(Layers from Low to required/Total Layers between low and high)
                    Temperature = Temp(i) + ((Temp(i + 1) - Temp(i)) / (FireDist(i + 1) - FireDist(i))) * (Layer - FireDist(i))

                    Exit For
                End If
            Next
        Else
            'Ok its over 300 just use the highest value in element 14
            Temperature = Temp(14)
        End If
        ' A Layer below FireDist(1) matches no pair, so Temperature keeps its previous value.
        Exit Sub

Err_Handler:
        ' Cancel leaves quietly without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
