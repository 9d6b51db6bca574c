' Sets up the header and data fields of a monthly per-employee timesheet report built on an
' ActiveReports section report, using the report's DataInitialize event. Header texts come from
' stored settings looked up by key, from the program version, and from the controls of the
' frmalgastabelej1 form. The month in that form's date picker drives two things: which day-header
' labels turn red, and which of days 29–31 are blanked. The handler then registers the unbound
' field names that the report's detail rows use. Any error is routed to a shared error reporter
' along with the numeric label of the failing line.
Imports GrapeCity.ActiveReports
Partial Public Class ardarbatabele1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The handler reads frmalgastabelej1 through its default instance, so that form must already
    ''' be open and filled when the report initialises; if the grid footer cell "Darbinieks" has no
    ''' value, calling ToString raises an error and control jumps to L0. The order of steps matters:
    ''' laiks is taken from the date picker before the day colouring and the month-length checks use
    ''' it. Each day number 1–31 is tied to one fixed label, and the label numbers are not
    ''' sequential (for example day 15 is Label39, day 30 is Label1 and day 31 is Label6). A new day
    ''' column therefore needs its own explicit line. The handler then registers 171 fields:
    ''' Darbinieks, P0–P4, D10–D314, ST0–ST4 and DI0–DI4. ActiveReports expects unbound fields to be
    ''' declared in DataInitialize, before any rows are fetched.
    ''' </summary>
    Private Sub ardarbatabele1_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo L0
20:
30:
120:    Label181.Text = "Uzņēmums:" & Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:    Label28.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & "/"
140:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
150:    Label191.Text = "Reģ.nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
160:    Label36.Text = frmalgastabelej1.IGrid1.Footer.Cells(0, "Darbinieks").Value.ToString ' РАБОТНИК
240:    Label26.Text = frmalgastabelej1.Text1.Text
250:    Label24.Text = "par " & frmalgastabelej1.DateTimePicker1.Value.Year & ".gada " & Zalktis_Citi.Dažādi.Menesi(frmalgastabelej1.DateTimePicker1.Value.Month)
251:    Dim laiks As Date = frmalgastabelej1.DateTimePicker1.Value
        'Sarkanas dienas
320:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 1) Then Label7.ForeColor = Color.Red
321:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 2) Then Label8.ForeColor = Color.Red
322:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 3) Then Label9.ForeColor = Color.Red
323:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 4) Then Label10.ForeColor = Color.Red
324:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 5) Then Label11.ForeColor = Color.Red
325:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 6) Then Label12.ForeColor = Color.Red
326:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 7) Then Label13.ForeColor = Color.Red
327:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 8) Then Label14.ForeColor = Color.Red
328:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 9) Then Label15.ForeColor = Color.Red
329:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 10) Then Label16.ForeColor = Color.Red
330:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 11) Then Label17.ForeColor = Color.Red
331:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 12) Then Label18.ForeColor = Color.Red
332:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 13) Then Label19.ForeColor = Color.Red
333:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 14) Then Label20.ForeColor = Color.Red
334:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 15) Then Label39.ForeColor = Color.Red
335:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 16) Then Label40.ForeColor = Color.Red
336:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 17) Then Label41.ForeColor = Color.Red
337:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 18) Then Label42.ForeColor = Color.Red
338:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 19) Then Label43.ForeColor = Color.Red
339:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 20) Then Label44.ForeColor = Color.Red
340:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 21) Then Label33.ForeColor = Color.Red
341:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 22) Then Label34.ForeColor = Color.Red
342:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 23) Then Label45.ForeColor = Color.Red
343:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 24) Then Label46.ForeColor = Color.Red
344:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 25) Then Label47.ForeColor = Color.Red
345:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 26) Then Label48.ForeColor = Color.Red
346:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 27) Then Label29.ForeColor = Color.Red
347:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 28) Then Label22.ForeColor = Color.Red
348:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 29) Then Label21.ForeColor = Color.Red
349:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 30) Then Label1.ForeColor = Color.Red
350:    If Zalktis_Citi.AlguLikmes.SarkanaDiena(laiks, 31) Then Label6.ForeColor = Color.Red

360:    If DateSerial(laiks.Year, laiks.Month, 31).Day <> 31 Then
            ' DateSerial rolls an out-of-range day forward into the next month instead of failing,
            ' so a month shorter than 31 days gives a different Day. For example, DateSerial(2023,
            ' 4, 31) gives 1 May, whose Day is 1, and Label6 is blanked. The red colour set
            ' earlier does not matter once the text is empty.
            Label6.Text = ""
        End If
370:    If DateSerial(laiks.Year, laiks.Month, 30).Day <> 30 Then
            ' The same rollover test works for day 30: only February fails it, because
            ' DateSerial(y, 2, 30) lands on 1 or 2 March.
            Label1.Text = ""
        End If
380:    If DateSerial(laiks.Year, laiks.Month, 29).Day <> 29 Then
            ' Day 29 is blanked only in a non-leap February: DateSerial(2023, 2, 29) gives 1
            ' March, while DateSerial(2024, 2, 29) stays on the 29th, so the label is kept in leap
            ' years.
            Label21.Text = ""
        End If
500:    Fields.Add("Darbinieks")

        'Предприятия
501:    Fields.Add("P0")
502:    Fields.Add("P1")
503:    Fields.Add("P2")
504:    Fields.Add("P3")
505:    Fields.Add("P4")

        'Табель
509:    Fields.Add("D10")
510:    Fields.Add("D11")
511:    Fields.Add("D12")
512:    Fields.Add("D13")
513:    Fields.Add("D14")

521:    Fields.Add("D20")
522:    Fields.Add("D21")
523:    Fields.Add("D22")
524:    Fields.Add("D23")
525:    Fields.Add("D24")

530:    Fields.Add("D30")
531:    Fields.Add("D31")
532:    Fields.Add("D32")
533:    Fields.Add("D33")
534:    Fields.Add("D34")

541:    Fields.Add("D40")
542:    Fields.Add("D41")
543:    Fields.Add("D42")
544:    Fields.Add("D43")
545:    Fields.Add("D44")

550:    Fields.Add("D50")
551:    Fields.Add("D51")
552:    Fields.Add("D52")
553:    Fields.Add("D53")
554:    Fields.Add("D54")

560:    Fields.Add("D60")
561:    Fields.Add("D61")
562:    Fields.Add("D62")
563:    Fields.Add("D63")
564:    Fields.Add("D64")

570:    Fields.Add("D70")
571:    Fields.Add("D71")
572:    Fields.Add("D72")
573:    Fields.Add("D73")
574:    Fields.Add("D74")

580:    Fields.Add("D80")
581:    Fields.Add("D81")
582:    Fields.Add("D82")
583:    Fields.Add("D83")
584:    Fields.Add("D84")

590:    Fields.Add("D90")
591:    Fields.Add("D91")
592:    Fields.Add("D92")
593:    Fields.Add("D93")
594:    Fields.Add("D94")

601:    Fields.Add("D100")
602:    Fields.Add("D101")
603:    Fields.Add("D102")
604:    Fields.Add("D103")
605:    Fields.Add("D104")

610:    Fields.Add("D110")
611:    Fields.Add("D111")
612:    Fields.Add("D112")
613:    Fields.Add("D113")
614:    Fields.Add("D114")

620:    Fields.Add("D120")
621:    Fields.Add("D121")
622:    Fields.Add("D122")
623:    Fields.Add("D123")
624:    Fields.Add("D124")

630:    Fields.Add("D130")
631:    Fields.Add("D131")
632:    Fields.Add("D132")
633:    Fields.Add("D133")
634:    Fields.Add("D134")

641:    Fields.Add("D140")
642:    Fields.Add("D141")
643:    Fields.Add("D142")
644:    Fields.Add("D143")
645:    Fields.Add("D144")

650:    Fields.Add("D150")
651:    Fields.Add("D151")
652:    Fields.Add("D152")
653:    Fields.Add("D153")
654:    Fields.Add("D154")

660:    Fields.Add("D160")
661:    Fields.Add("D161")
662:    Fields.Add("D162")
663:    Fields.Add("D163")
664:    Fields.Add("D164")

670:    Fields.Add("D170")
671:    Fields.Add("D171")
672:    Fields.Add("D172")
673:    Fields.Add("D173")
674:    Fields.Add("D174")

680:    Fields.Add("D180")
681:    Fields.Add("D181")
682:    Fields.Add("D182")
683:    Fields.Add("D183")
684:    Fields.Add("D184")

690:    Fields.Add("D190")
691:    Fields.Add("D191")
692:    Fields.Add("D192")
693:    Fields.Add("D193")
694:    Fields.Add("D194")

700:    Fields.Add("D200")
701:    Fields.Add("D201")
702:    Fields.Add("D202")
703:    Fields.Add("D203")
704:    Fields.Add("D204")

710:    Fields.Add("D210")
711:    Fields.Add("D211")
712:    Fields.Add("D212")
713:    Fields.Add("D213")
714:    Fields.Add("D214")

720:    Fields.Add("D220")
721:    Fields.Add("D221")
722:    Fields.Add("D222")
723:    Fields.Add("D223")
724:    Fields.Add("D224")

730:    Fields.Add("D230")
731:    Fields.Add("D231")
732:    Fields.Add("D232")
733:    Fields.Add("D233")
734:    Fields.Add("D234")

740:    Fields.Add("D240")
741:    Fields.Add("D241")
742:    Fields.Add("D242")
743:    Fields.Add("D243")
744:    Fields.Add("D244")

750:    Fields.Add("D250")
751:    Fields.Add("D251")
752:    Fields.Add("D252")
753:    Fields.Add("D253")
754:    Fields.Add("D254")

760:    Fields.Add("D260")
761:    Fields.Add("D261")
762:    Fields.Add("D262")
763:    Fields.Add("D263")
764:    Fields.Add("D264")

770:    Fields.Add("D270")
771:    Fields.Add("D271")
772:    Fields.Add("D272")
773:    Fields.Add("D273")
774:    Fields.Add("D274")

780:    Fields.Add("D280")
781:    Fields.Add("D281")
782:    Fields.Add("D282")
783:    Fields.Add("D283")
784:    Fields.Add("D284")

790:    Fields.Add("D290")
791:    Fields.Add("D291")
792:    Fields.Add("D292")
793:    Fields.Add("D293")
794:    Fields.Add("D294")

800:    Fields.Add("D300")
801:    Fields.Add("D301")
802:    Fields.Add("D302")
803:    Fields.Add("D303")
804:    Fields.Add("D304")

810:    Fields.Add("D310")
811:    Fields.Add("D311")
812:    Fields.Add("D312")
813:    Fields.Add("D313")
814:    Fields.Add("D314")

819:    Fields.Add("ST0")
820:    Fields.Add("ST1")
821:    Fields.Add("ST2")
822:    Fields.Add("ST3")
823:    Fields.Add("ST4")

831:    Fields.Add("DI0")
832:    Fields.Add("DI1")
833:    Fields.Add("DI2")
834:    Fields.Add("DI3")
835:    Fields.Add("DI4")
9000:   Exit Sub
' Every error in the handler arrives here through On Error GoTo L0. Erl returns the most recent
' numeric line label reached before the error, such as 160 for a failed footer read; an unlabelled
' statement inside an If block reports the label of its If line. Kluda receives the qualified type
' and method name, the method name, that label, and the error number, source and description, and
' then the handler ends. Any Fields.Add calls after the failing line are skipped, so the report
' continues with only the fields already registered.
L0:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
End Class
