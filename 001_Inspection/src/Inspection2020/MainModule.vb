' Entry point: with exactly four arguments it turns the fourth into a flag and hands them to
' ExtExcelHandler.createSpreadsheet, disposing the handler afterward; any exception shows an error
' box.
Namespace Inspection2020
Friend Module MainModule

    <STAThread>
    Public Sub Main(args As String())

        Try
            If args.Length = 4 Then
                Dim tocBool As String = args(3)
                Dim useTocColumn As Boolean = False
                ' Upper-casing makes the test case-insensitive; any text other than true leaves
                ' the flag False.
                If tocBool.ToUpper.Equals("TRUE") Then
                    useTocColumn = True
                End If

                'redirect to method in ExcelHandler
                Using handler As New ExtExcelHandler
                    handler.createSpreadsheet(args(0), args(1), useTocColumn, args(2))
                End Using
            Else
                MsgBox("Number of arguments not right!")
            End If

        Catch ex As Exception
            'the most likely exception is the missing Excel installation
            MsgBox(AppStrings.noExcelApplication, MsgBoxStyle.Critical, AppStrings.msgError)

        End Try

    End Sub

End Module
End Namespace
