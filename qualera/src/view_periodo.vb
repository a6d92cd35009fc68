''' <summary>
''' A modal dialog for choosing a date range: txtdal holds the start and txtal the end, and both
''' open on today. Each link or button fills the pair for one preset period and then sets
''' DialogResult to OK, which ends ShowDialog and hands control back to the caller, who reads the
''' two pickers afterwards. Weeks run Monday to Sunday. Some presets write day-first text into Text
''' and others assign a Date, so what the pickers show depends on how the current culture converts
''' those values.
''' </summary>
Public Class view_periodo

    ''' <summary>
    ''' Mono destroys a dialog's window as ShowDialog returns, and its DateTimePickers then answer ""
    ''' for Text, which every caller reads next; as on .NET, the window stays until the caller has read
    ''' the dates, and goes at the next idle.
    ''' </summary>
    Protected Overrides Sub DestroyHandle()
        ' Disposal tears the window down at once; any other destroy is deferred to the next
        ' Application.Idle.
        If Disposing Then MyBase.DestroyHandle() Else AddHandler Application.Idle, AddressOf distruggi_finestra
    End Sub

    Private Sub distruggi_finestra(sender As Object, e As EventArgs)
        ' Unhooking first makes the deferred destroy run once even though Idle fires repeatedly.
        RemoveHandler Application.Idle, AddressOf distruggi_finestra
        ' By idle time the form may already be disposed or have no handle, and then there is
        ' nothing left to destroy.
        If Not IsDisposed AndAlso IsHandleCreated Then MyBase.DestroyHandle()
    End Sub

    Private Sub view_periodo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs as the form closes, so a close from the title bar, which would otherwise leave
        ' Cancel, still shows OK to a caller reading DialogResult afterwards.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub view_periodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning a Date to Text goes through the implicit string conversion, giving today's
        ' date in the current culture's format.
        txtdal.Text = Date.Today
        txtal.Text = Date.Today
    End Sub

    Private Sub lnkannoincoso_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkannoincoso.LinkClicked
        ' The strings are written day first, so the range is 1 January to 31 December of the
        ' current year.
        txtdal.Text = "01/01/" & Now.Year
        txtal.Text = "31/12/" & Now.Year
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub lnkannopredente_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkannopredente.LinkClicked
        txtdal.Text = "01/01/" & Now.Year - 1
        txtal.Text = "31/12/" & Now.Year - 1
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub lnkmeseincorso_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkmeseincorso.LinkClicked
        Dim fine As Date = Now
        fine = fine.AddMonths(1)
        ' Day 0 in DateSerial is the last day of the month before, so day 0 of next month is the
        ' end of this one. On 31 January 2024, AddMonths(1) gives 29 February, and
        ' DateSerial(2024, 2, 0) gives 31 January.
        fine = DateSerial(fine.Year, fine.Month, 0)

        txtdal.Text = "01/" & Now.Month & "/" & Now.Year
        txtal.Text = fine
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub lnkmeseprecedente_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkmeseprecedente.LinkClicked
        Dim inizio As Date = CDate("01/" & Now.Month & "/" & Now.Year)
        Dim fine As Date = DateAdd(DateInterval.Month, -1, inizio)
        ' The names end up swapped. fine holds the first day of last month and inizio its last
        ' day. In March 2024, fine is 01/02/2024 and DateSerial(2024, 3, 0) is 29/02/2024.
        inizio = DateSerial(fine.AddMonths(1).Year, fine.AddMonths(1).Month, 0)

        txtdal.Text = fine
        txtal.Text = inizio
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub lnksettimanaincorso_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnksettimanaincorso.LinkClicked
        ' Shifting so Monday is 0, d is the days since Monday and fineSettimana is this week's Monday.
        ' Adding d back gives today.
        Dim d As Integer = (CInt(System.DateTime.Today.DayOfWeek) + 6) Mod 7
        Dim fineSettimana As Date = System.DateTime.Today.AddDays(-d)
        ' The range therefore runs from this week's Monday up to today, not to Sunday.
        Dim ultimaSettimana As Date = fineSettimana.AddDays(d)

        txtdal.Text = fineSettimana
        txtal.Text = ultimaSettimana
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub lnksettimanapredente_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnksettimanapredente.LinkClicked
        Dim d As Integer, x As Integer
        Dim fineSettimana As Date = System.DateTime.Today.AddDays(-14)
        d = CInt(fineSettimana.DayOfWeek)
        ' DayOfWeek counts Sunday as 0, so 7 - ((d + 6) Mod 7) lands on a Monday. On a Wednesday, two weeks back
        ' is a Wednesday (d = 3), and five days on is Monday of last week.
        x = 7 - ((d + 6) Mod 7)
        ' On a Monday, (1 + 6) Mod 7 is 0 and x is 7. On a Sunday, x is 1, giving the Monday 13
        ' days back.
        fineSettimana = fineSettimana.AddDays(x)
        d = CInt(fineSettimana.DayOfWeek)
        ' fineSettimana is now always a Monday (DayOfWeek 1), so x is 5 and d becomes 6, and the
        ' end date is the following Sunday.
        x = 6 - d
        d = d + x
        Dim ultimaSettimana As Date = fineSettimana.AddDays(d)
        txtdal.Text = fineSettimana
        txtal.Text = ultimaSettimana
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Value = Now keeps the current time of day, unlike the presets that write a date-only
        ' string.
        txtdal.Value = Now
        txtal.Value = Now
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim ieri As Date = Now
        ieri = ieri.AddDays(-1)
        txtdal.Value = ieri
        txtal.Value = ieri
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtdal.Value = Now
        txtal.Value = Now
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ieri As Date = Now
        ieri = ieri.AddDays(-1)
        txtdal.Value = ieri
        txtal.Value = ieri
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Buttons 3 to 8 change no dates; they only close the dialog with whatever the pickers
        ' show.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim oggi As Date = Now
        ' The end is today minus 90 days, and the start is 1 January of that date's year. On 15
        ' February 2024 the end is 17 November 2023 and the start is 01/01/2023.
        Dim oggimeno90 As Date = oggi.AddDays(-90)
        txtal.Value = oggimeno90
        txtdal.Text = "01/01/" & oggimeno90.Year
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim oggi As Date = Now
        Dim oggimeno60 As Date = oggi.AddDays(-60)
        ' Same pattern as the 90-day preset, with a 60-day offset; the start year can still fall a
        ' year back in January or February.
        txtal.Value = oggimeno60
        txtdal.Text = "01/01/" & oggimeno60.Year
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim oggi As Date = Now
        Dim oggimeno30 As Date = oggi.AddDays(-30)
        ' The same again with a 30-day offset, so the start year falls back only in January.
        txtal.Value = oggimeno30
        txtdal.Text = "01/01/" & oggimeno30.Year
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' The pattern of the current-year preset, moved one year ahead.
        txtdal.Text = "01/01/" & Now.Year + 1
        txtal.Text = "31/12/" & Now.Year + 1
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim inizio As Date = CDate("01/" & Now.Month & "/" & Now.Year)
        Dim fine As Date = DateAdd(DateInterval.Month, 1, inizio)
        ' As in the previous-month preset, fine gets the first day and inizio the last. In March
        ' 2024, fine is 01/04/2024 and DateSerial(2024, 5, 0) is 30/04/2024.
        inizio = DateSerial(fine.AddMonths(1).Year, fine.AddMonths(1).Month, 0)

        txtdal.Text = fine
        txtal.Text = inizio
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
