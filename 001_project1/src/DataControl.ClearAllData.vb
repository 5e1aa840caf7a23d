' Resets records 1 through ArraySize of the shared allData array to blank &HFF bytes, using the
' shared Main.FunctPosition as the inner loop counter.
Partial Module DataControl
    Sub ClearAllData()
        Dim j As Integer

        'clear allData
        For j = 1 To ArraySize
            ' ReDim without Preserve discards earlier funcData entries.
            ReDim allData(j).funcData(ArraySize)
            'clear data array
            allData(j).MIDhd = &HFF
            ' Only this field takes ArrayPosition instead of &HFF.
            allData(j).PIDBtnNum = ArrayPosition
            allData(j).CTRLBtn = &HFF

            allData(j).TMRBtn = &HFF

            allData(j).CHKSum = &HFF
            allData(j).Reserve1 = &HFF
            allData(j).Reserve2 = &HFF
            allData(j).Reserve3 = &HFF

            Main.FunctPosition = 0
            Do

                allData(j).funcData(Main.FunctPosition).functMID = &HFF
                allData(j).funcData(Main.FunctPosition).functPID = &HFF
                allData(j).funcData(Main.FunctPosition).functData = &HFF
                allData(j).funcData(Main.FunctPosition).functckSum = &HFF
                Main.FunctPosition = Main.FunctPosition + 1
            Loop While (Main.FunctPosition <= 20)

        Next
        ' The loop leaves the shared counter at 21, so it is set back to 0.
        Main.FunctPosition = 0
    End Sub

End Module
