' Draws one line of footer text on a printed page from form settings: the text, whether it shows,
' its alignment, an optional extra offset, and an optional underline and box. PageFooter reads the
' controls on every call and writes the offset into the class fields CXXX and CYYY. It then draws
' on the Graphics it is given, so PAPERSIZEWIDTH, XXTOP, XXBOTTOM, YYTOP, YYHEIGHT, FONTC and the
' string formats must be set first.
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


  
   

    ''' <summary>
    ''' PF is the page's Graphics; all output goes onto it and nothing is returned.
    ''' </summary>
    Private Sub PageFooter( _
        ByVal PF As Drawing.Graphics)    'ページの描画ビュー

        Dim TEXT3 As String
        ' Each alignment case stores its own X,Y pair here (0-1, 2-3, 4-5, 6-7); Integer storage
        ' rounds fractional coordinates.
        Dim POSITION3(9) As Integer

        With PF

                 ' The offset fields are updated even when the footer is off; clearing CheckBoxCS
                 ' resets both to zero so an earlier offset does not carry over.
                 If CheckBoxCS.Checked = True Then
                        CXXX = CInt(NumericUpDownCX.Text)
                        CYYY = CInt(NumericUpDownCY.Text)
                    Else
                        CXXX = 0
                        CYYY = 0
                    End If

                    TEXT3 = TextBoxC.Text


                    ' With CheckBoxC cleared nothing is drawn, and a ComboBoxC value matching no
                    ' case also draws nothing.
                    If CheckBoxC.Checked = True Then

                        Select Case ComboBoxC.Text

                            ' An empty selection behaves exactly like the centre choice, with the
                            ' same coordinates and drawing.
                            Case ""
                                ' For example, a width of 827 with CXXX = 0 gives 413.5, which
                                ' rounds to 414 when stored.
                                POSITION3(0) = PAPERSIZEWIDTH / 2 + CXXX
                                ' The footer starts 10 units below YYTOP + YYHEIGHT; 50 + 700 + 10
                                ' with CYYY = 5 gives 765.
                                POSITION3(1) = YYTOP + YYHEIGHT + 10 + CYYY
                                .DrawString(TEXT3, FONTC, Brushes.Black, POSITION3(0), POSITION3(1), stringFormat01)
                                If CheckBoxCU.Checked = True Then
                                    ' The underline and box are centred on POSITION3(0), so they line up
                                    ' with the text only while stringFormat01 centres it
                                    ' horizontally.
                                    .DrawLine(Pens.Black, POSITION3(0) - .MeasureString(TEXT3, FONTC).Width / 2, POSITION3(1) + .MeasureString(TEXT3, FONTC).Height, POSITION3(0) + .MeasureString(TEXT3, FONTC).Width / 2, POSITION3(1) + .MeasureString(TEXT3, FONTC).Height)
                                End If
                                If CheckBoxCB.Checked = True Then
                                    .DrawRectangle(Pens.Black, POSITION3(0) - .MeasureString(TEXT3, FONTC).Width / 2, POSITION3(1), .MeasureString(TEXT3, FONTC).Width, .MeasureString(TEXT3, FONTC).Height)
                                End If

                            Case "右端"
                                ' The anchor is XXBOTTOM in from the paper width; underline and
                                ' box run leftward by the measured width, so they fit the text
                                ' only while stringFormat02 right-aligns it.
                                POSITION3(2) = PAPERSIZEWIDTH - XXBOTTOM + CXXX
                                POSITION3(3) = YYTOP + YYHEIGHT + 10 + CYYY
                                .DrawString(TEXT3, FONTC, Brushes.Black, POSITION3(2), POSITION3(3), stringFormat02)
                                If CheckBoxCU.Checked = True Then
                                    ' The underline lies at the measured text height, the same
                                    ' edge as the box's lower side.
                                    .DrawLine(Pens.Black, POSITION3(2) - .MeasureString(TEXT3, FONTC).Width, POSITION3(3) + .MeasureString(TEXT3, FONTC).Height, POSITION3(2), POSITION3(3) + .MeasureString(TEXT3, FONTC).Height)
                                End If
                                If CheckBoxCB.Checked = True Then
                                    .DrawRectangle(Pens.Black, POSITION3(2) - .MeasureString(TEXT3, FONTC).Width, POSITION3(3), .MeasureString(TEXT3, FONTC).Width, .MeasureString(TEXT3, FONTC).Height)
                                End If

                            Case "中央"
                                POSITION3(4) = PAPERSIZEWIDTH / 2 + CXXX
                                POSITION3(5) = YYTOP + YYHEIGHT + 10 + CYYY
                                .DrawString(TEXT3, FONTC, Brushes.Black, POSITION3(4), POSITION3(5), stringFormat01)
                                If CheckBoxCU.Checked = True Then
                                    .DrawLine(Pens.Black, POSITION3(4) - .MeasureString(TEXT3, FONTC).Width / 2, POSITION3(5) + .MeasureString(TEXT3, FONTC).Height, POSITION3(4) + .MeasureString(TEXT3, FONTC).Width / 2, POSITION3(5) + .MeasureString(TEXT3, FONTC).Height)
                                End If
                                If CheckBoxCB.Checked = True Then
                                    .DrawRectangle(Pens.Black, POSITION3(4) - .MeasureString(TEXT3, FONTC).Width / 2, POSITION3(5), .MeasureString(TEXT3, FONTC).Width, .MeasureString(TEXT3, FONTC).Height)
                                End If

                            Case "左端"
                                ' Anchored at XXTOP; decorations run rightward, fitting only if
                                ' stringFormat03 starts the text at the anchor.
                                POSITION3(6) = XXTOP + CXXX
                                POSITION3(7) = YYTOP + YYHEIGHT + 10 + CYYY
                                .DrawString(TEXT3, FONTC, Brushes.Black, POSITION3(6), POSITION3(7), stringFormat03)
                                If CheckBoxCU.Checked = True Then
                                    .DrawLine(Pens.Black, POSITION3(6), POSITION3(7) + .MeasureString(TEXT3, FONTC).Height, POSITION3(6) + .MeasureString(TEXT3, FONTC).Width, POSITION3(7) + .MeasureString(TEXT3, FONTC).Height)
                                End If
                                If CheckBoxCB.Checked = True Then
                                    .DrawRectangle(Pens.Black, POSITION3(6), POSITION3(7), .MeasureString(TEXT3, FONTC).Width, .MeasureString(TEXT3, FONTC).Height)
                                End If

                        End Select

                    End If


          
        End With
    End Sub

End Class
