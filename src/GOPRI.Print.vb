' Prints this form's pages through a set of PrintDocument components, either one page picked by
' number or all pages in order. Before each Print call the page's number is stored in BPNON.
' PrintDocument.Print raises its page events synchronously, so that value stays in place for the
' whole job. PageCount(4) picks one of two numberings: with 3 the numbers run 0 to 18, and with 4
' they run 0 to 20, with two extra documents at 7 and 8. Both button handlers first call
' RestorePrintController so the document last shown in PrintPreviewControl1 prints to the printer
' rather than to the preview.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints only the page whose number NumericUpDown1 shows, looked up in the table for the
    ''' current PageCount(4). A number with no Case, such as 19 when PageCount(4) is 3, prints
    ''' nothing and shows no message. So does any PageCount(4) other than 3 or 4.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Must run before any Print call; otherwise the document last shown in the preview would
        ' print into the preview's controller instead of to the printer.
        RestorePrintController()

        ' Numbering for PageCount(4) = 3: numbers 0 to 6 map to PrintDocument26, 1, 23, 2, 3, 4
        ' and 5. Numbers 7 to 18 map to PrintDocument7 through PrintDocument19, skipping
        ' PrintDocument11.
        If PageCount(4) = 3 Then

            ' NumericUpDown1.Value is a Decimal, so a fractional value such as 2.5 equals no Case
            ' constant and prints nothing.
            Select Case NumericUpDown1.Value

                Case 0
                    ' Cases 0 to 2 first catch error 482, which the code marks as a printer
                    ' problem, and then any other exception. Both clauses show the same
                    ' exclamation message saying the printer is off or not connected, and the
                    ' handler then returns normally.
                    Try
                        ' BPNON is assigned before Print so the number is already set while the
                        ' document's page events run. If Print throws, BPNON still holds the new
                        ' number.
                        BPNON = 0
                        PrintDocument26.Print()

                    Catch When Err.Number = 482 'プリンターの問題
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try
                Case 1

                    Try
                        BPNON = 1
                        PrintDocument1.Print()

                    Catch When Err.Number = 482 'プリンターの問題
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 2
                    Try
                        BPNON = 2
                        PrintDocument23.Print()

                    Catch When Err.Number = 482 'プリンターの問題
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)


                    End Try
                Case 3

                    ' From number 3 on only the general Catch is used, so any exception from Print
                    ' gives the same printer message.
                    Try
                        BPNON = 3
                        PrintDocument2.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 4

                    Try
                        BPNON = 4
                        PrintDocument3.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 5

                    Try
                        BPNON = 5
                        PrintDocument4.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 6

                    Try
                        BPNON = 6
                        PrintDocument5.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 7
                    Try
                        BPNON = 7
                        PrintDocument7.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 8
                    Try
                        BPNON = 8
                        PrintDocument8.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 9

                    Try
                        BPNON = 9
                        PrintDocument9.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 10
                    Try
                        BPNON = 10
                        PrintDocument10.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 11
                    Try
                        BPNON = 11
                        ' In this numbering, 11 goes to PrintDocument12, so PrintDocument11 cannot
                        ' be reached when PageCount(4) is 3.
                        PrintDocument12.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 12
                    Try
                        BPNON = 12
                        PrintDocument13.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 13
                    Try
                        BPNON = 13
                        PrintDocument14.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 14
                    Try
                        BPNON = 14
                        PrintDocument15.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 15
                    Try
                        BPNON = 15
                        PrintDocument16.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 16
                    Try
                        BPNON = 16
                        PrintDocument17.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 17
                    Try
                        BPNON = 17
                        PrintDocument18.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 18
                    Try
                        BPNON = 18
                        PrintDocument19.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


            End Select


        ElseIf PageCount(4) = 4 Then

            ' Numbering for PageCount(4) = 4: numbers 0 to 6 match the other table, and 7 and 8
            ' print PrintDocument11 and PrintDocument24. From 9 on, each number prints what that
            ' number minus two prints when PageCount(4) is 3. For example, 9 prints
            ' PrintDocument7, which is number 7 in the other table, and 20 prints PrintDocument19,
            ' which is number 18 there.
            Select Case NumericUpDown1.Value

                Case 0
                    Try
                        BPNON = 0
                        PrintDocument26.Print()

                    Catch When Err.Number = 482 'プリンターの問題
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 1
                    Try
                        BPNON = 1
                        PrintDocument1.Print()

                    Catch When Err.Number = 482 'プリンターの問題
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 2
                    Try
                        BPNON = 2
                        PrintDocument23.Print()

                    Catch When Err.Number = 482 'プリンターの問題
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)


                    End Try
                Case 3
                    Try
                        BPNON = 3
                        PrintDocument2.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 4
                    Try
                        BPNON = 4
                        PrintDocument3.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try


                Case 5

                    Try
                        BPNON = 5
                        PrintDocument4.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 6

                    Try
                        BPNON = 6
                        PrintDocument5.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                ' PrintDocument11 and PrintDocument24 appear only in this numbering; neither
                ' prints when PageCount(4) is 3.
                Case 7
                    Try
                        BPNON = 7
                        PrintDocument11.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 8
                    Try
                        BPNON = 8
                        PrintDocument24.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 9
                    Try
                        BPNON = 9
                        PrintDocument7.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 10
                    Try
                        BPNON = 10
                        PrintDocument8.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 11

                    Try
                        BPNON = 11
                        PrintDocument9.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 12
                    Try
                        BPNON = 12
                        PrintDocument10.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 13
                    Try
                        BPNON = 13
                        PrintDocument12.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 14
                    Try
                        BPNON = 14
                        PrintDocument13.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 15
                    Try
                        BPNON = 15
                        PrintDocument14.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

                Case 16
                    Try
                        BPNON = 16
                        PrintDocument15.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try
                Case 17
                    Try
                        BPNON = 17
                        PrintDocument16.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try
                Case 18
                    Try
                        BPNON = 18
                        PrintDocument17.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try
                Case 19
                    Try
                        BPNON = 19
                        PrintDocument18.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try
                ' 20 is the highest number here, so NumericUpDown1 values above it print nothing.
                Case 20
                    Try
                        BPNON = 20
                        PrintDocument19.Print()

                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

                    End Try

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Prints every page of the current numbering in ascending BPNON order. Each page has its own
    ''' Print call, so each page is a separate print job.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RestorePrintController()

        ' Only this first Print is inside Try. If it fails, the printer message is shown and the
        ' handler exits, so no later page is attempted.
        Try
            BPNON = 0
            PrintDocument26.Print()

        Catch
            MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)

            ' Exit Sub skips every later page, including both PageCount(4) branches.
            Exit Sub
        End Try

        ' Numbers 1 to 6 print for every PageCount(4) value. An exception from here on is not
        ' caught in this handler: it stops the sequence at the failing page and leaves BPNON at
        ' that page's number.
        BPNON = 1
        PrintDocument1.Print()

        BPNON = 2
        PrintDocument23.Print()

        BPNON = 3
        PrintDocument2.Print()

        BPNON = 4
        PrintDocument3.Print()

        BPNON = 5
        PrintDocument4.Print()

        BPNON = 6
        PrintDocument5.Print()

        ' With PageCount(4) = 3, twelve more pages follow, 19 in total. With 4, the branch below
        ' prints fourteen more, 21 in total. Any other value stops after the first seven pages,
        ' numbers 0 to 6.
        If PageCount(4) = 3 Then
            ' Same order as Button4's table for PageCount(4) = 3, so printing everything gives the
            ' same pages as stepping NumericUpDown1 from 0 to 18 with Button4.
            BPNON = 7
            PrintDocument7.Print()

            BPNON = 8
            PrintDocument8.Print()

            BPNON = 9
            PrintDocument9.Print()

            BPNON = 10
            PrintDocument10.Print()

            BPNON = 11
            PrintDocument12.Print()

            BPNON = 12
            PrintDocument13.Print()

            BPNON = 13
            PrintDocument14.Print()

            BPNON = 14
            PrintDocument15.Print()

            BPNON = 15
            PrintDocument16.Print()

            BPNON = 16
            PrintDocument17.Print()

            BPNON = 17
            PrintDocument18.Print()

            BPNON = 18
            PrintDocument19.Print()


        ElseIf PageCount(4) = 4 Then
            ' Same order as Button4's table for PageCount(4) = 4, so printing everything gives the
            ' same pages as stepping NumericUpDown1 from 0 to 20 with Button4.
            BPNON = 7
            PrintDocument11.Print()

            BPNON = 8
            PrintDocument24.Print()

            BPNON = 9
            PrintDocument7.Print()

            BPNON = 10
            PrintDocument8.Print()

            BPNON = 11
            PrintDocument9.Print()

            BPNON = 12
            PrintDocument10.Print()

            BPNON = 13
            PrintDocument12.Print()

            BPNON = 14
            PrintDocument13.Print()

            BPNON = 15
            PrintDocument14.Print()

            BPNON = 16
            PrintDocument15.Print()

            BPNON = 17
            PrintDocument16.Print()

            BPNON = 18
            PrintDocument17.Print()

            BPNON = 19
            PrintDocument18.Print()

            BPNON = 20
            ' After the handler ends, BPNON keeps the last number printed: 20 in this branch, 18
            ' in the PageCount(4) = 3 branch and 6 when neither branch runs.
            PrintDocument19.Print()

        End If


    End Sub

    ''' <summary>
    ''' Mono's preview leaves its own print controller on the document it has shown, so that
    ''' document would print to the preview; this gives it a printer's controller again.
    ''' </summary>
    Private Sub RestorePrintController()
        ' Only a PrintControllerWithStatusDialog is replaced. Any other controller is left alone,
        ' including the one an earlier call set, so repeated calls change nothing. Only the
        ' document currently assigned to PrintPreviewControl1 is checked; other PrintDocument
        ' components keep their own controllers.
        If TypeOf PrintPreviewControl1.Document.PrintController Is PrintControllerWithStatusDialog Then
            ' StandardPrintController sends pages straight to the printer without a progress
            ' dialog.
            PrintPreviewControl1.Document.PrintController = New Printing.StandardPrintController
        End If
    End Sub
End Class
