''' <summary>
''' Copies the date picked in dtp_dat_tarih into one masked box on another form, and the text of
''' secim chooses which box. Each time the picker's value changes, the handler matches that text
''' against fixed keys and writes the value's short date string into the matching box. It then
''' passes that box to vtb.tarihduzelt. Keys for entry headers also write the long time string into
''' a paired time box. The text of secim must be set before the value changes, since it is read on
''' every change, and closing the dropdown closes this form.
''' </summary>
Public Class frmtarihsaat

    ''' <summary>
    ''' A single veritabani instance lives as long as this form. Here it serves only tarihduzelt
    ''' calls, and each call gets the box that was just written.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' Runs on every change to Value, not only on the final pick, so the target box is rewritten
    ''' each time and the last change wins. The date and time strings both come from Value and are
    ''' formatted with the current culture. A day-first culture and a month-first culture therefore
    ''' put differently ordered text into the same box.
    ''' </summary>
    Private Sub dtp_dat_tarih_ValueChanged(sender As Object, e As EventArgs) Handles dtp_dat_tarih.ValueChanged
        ' Keys are compared as plain strings. Under the default binary comparison they must match
        ' exactly, case included. There is no Case Else, so text that matches no key changes
        ' nothing. Each key targets exactly one date box.
        Select Case secim.Text
            Case "stokacilisfistarihi"
                ' Every case keeps the same order: set Text first, then call tarihduzelt on that
                ' box. The call therefore sees the new date string rather than the old one, and a
                ' new key added here should keep that order.
                frmhrkstokacilis.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString()
                vtb.tarihduzelt(frmhrkstokacilis.msk_dat_fistarihi)
            Case "stokgirisfistarihi"
                frmhrkstokgiris.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString()
                vtb.tarihduzelt(frmhrkstokgiris.msk_dat_fistarihi)
            Case "stokcikisfistarihi"
                frmhrkstokcikis.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString()
                vtb.tarihduzelt(frmhrkstokcikis.msk_dat_fistarihi)
                ' Keys for headers that carry a time also write ToLongTimeString into a separate
                ' time box after tarihduzelt. That call receives only the date box, so the time
                ' text is never passed to it.
                frmhrkstokcikis.msk_dat_fissaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "stokdepofistarihi"
                ' Same date-plus-time pattern as the stokcikis case, aimed at
                ' frmhrkdepolararasiaktarimfisi and its msk_dat_fissaati box.
                frmhrkdepolararasiaktarimfisi.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString()
                vtb.tarihduzelt(frmhrkdepolararasiaktarimfisi.msk_dat_fistarihi)
                frmhrkdepolararasiaktarimfisi.msk_dat_fissaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "stokfislistesifistarihi"
                ' ToShortDateString already returns a String, so the extra ToString gives back the
                ' same text. The list cases written without it behave the same way.
                frmlststokfisleri.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString().ToString
                vtb.tarihduzelt(frmlststokfisleri.msk_dat_fistarihi)
            ' List forms expose a pair of boxes, one named plainly and one ending in 1. The key
            ' with the 1 suffix fills only the suffixed box. Because one pick closes this form,
            ' filling both boxes takes two separate openings, each with its own key.
            Case "stokfislistesifistarihi1"
                frmlststokfisleri.msk_dat_fistarihi1.Text = dtp_dat_tarih.Value.ToShortDateString().ToString
                vtb.tarihduzelt(frmlststokfisleri.msk_dat_fistarihi1)
            Case "irsaliyelistesiirsaliyetarihi"
                frmlstirsaliye.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstirsaliye.msk_dat_fistarihi)
            Case "irsaliyelistesiirsaliyetarihi1"
                frmlstirsaliye.msk_dat_fistarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstirsaliye.msk_dat_fistarihi1)
            Case "irsaliyegirisirsaliyetarihi"
                frmhrkirsaliyegiris.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
            Case "irsaliyegirisvadetarihi"
                ' The irsaliye entry keys write dates only, for both the fistarihi and the
                ' vadetarihi boxes. Neither frmhrkirsaliyegiris nor frmhrkirsaliyecikis gets a
                ' time string from here.
                frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
            Case "irsaliyecikisirsaliyetarihi"
                frmhrkirsaliyecikis.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
            Case "irsaliyecikisvadetarihi"
                frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
            Case "depofislistesifistarihi"
                frmlstdepofisliste.msk_dat_fistarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstdepofisliste.msk_dat_fistarihi)
            Case "depofislistesifistarihi1"
                frmlstdepofisliste.msk_dat_fistarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstdepofisliste.msk_dat_fistarihi1)
            Case "kasaislemlerilistesimakbuztarihi"
                frmlstkasaislemleri.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstkasaislemleri.msk_dat_makbuztarihi)
            Case "kasaislemlerilistesimakbuztarihi1"
                frmlstkasaislemleri.msk_dat_makbuztarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstkasaislemleri.msk_dat_makbuztarihi1)
            Case "bankaislemlerilistesimakbuztarihi"
                frmlstbankahesapislemleri.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstbankahesapislemleri.msk_dat_makbuztarihi)
            Case "bankaislemlerilistesimakbuztarihi1"
                frmlstbankahesapislemleri.msk_dat_makbuztarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstbankahesapislemleri.msk_dat_makbuztarihi1)
            Case "alisfaturasifaturatarihi"
                ' The faturatarihi key of each invoice entry form is the one that also fills
                ' faturasaati. The vadetarihi and fiilisevktarihi keys of the same form set their
                ' date boxes alone.
                frmhrkfaturaalis.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
                frmhrkfaturaalis.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "alisfaturasivadetarihi"
                frmhrkfaturaalis.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)
            Case "alisfaturasifiilisevktarihi"
                frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
            Case "alistaniadefaturatarihi"
                ' frmhrkiadealistan and frmhrkiadesatistan follow the same split. Their
                ' faturatarihi keys add the time, and their vadetarihi keys further down do not.
                frmhrkiadealistan.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkiadealistan.msk_dat_faturatarihi)
                frmhrkiadealistan.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "iadelistesiiadetarihi"
                frmlstiade.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstiade.msk_dat_faturatarihi)
            Case "iadelistesiiadetarihi1"
                frmlstiade.msk_dat_faturatarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstiade.msk_dat_faturatarihi1)
            Case "satistaniadefaturatarihi"
                frmhrkiadesatistan.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_faturatarihi)
                frmhrkiadesatistan.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "alistaniadevadetarihi"
                frmhrkiadealistan.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkiadealistan.msk_dat_vadetarihi)
            Case "satistaniadevadetarihi"
                frmhrkiadesatistan.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_vadetarihi)
            Case "siparislistesisiparistarihi"
                frmlstsiparisliste.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstsiparisliste.msk_dat_faturatarihi)
            Case "siparislistesisiparistarihi1"
                frmlstsiparisliste.msk_dat_faturatarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstsiparisliste.msk_dat_faturatarihi1)
            Case "tekliflistesitekliftarihi"
                frmlstteklif.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstteklif.msk_dat_faturatarihi)
            Case "tekliflistesitekliftarihi1"
                frmlstteklif.msk_dat_faturatarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstteklif.msk_dat_faturatarihi1)
            Case "alinansiparissiparistarihi"
                ' The siparis and teklif entry keys reuse the faturatarihi and faturasaati box
                ' names on their forms. Renaming those boxes on any of these forms must be
                ' mirrored in these cases.
                frmhrksiparisalinan.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
                frmhrksiparisalinan.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "alinansiparisgecerliliktarihi"
                frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
            Case "verilensiparissiparistarihi"
                frmhrksiparisverilen.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
                frmhrksiparisverilen.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "verilensiparissevktarihi"
                ' The key ends in sevktarihi, but the value lands in msk_dat_gecerliliktarihi.
                ' Only this Case ties the key text to the box; no shared naming rule does.
                frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
            Case "verilentekliftekliftarihi"
                frmhrkverilenteklif.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_faturatarihi)
                frmhrkverilenteklif.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "verilenteklifteslimtarihi"
                ' The teslimtarihi keys of both teklif entry forms write the date only, while
                ' their tekliftarihi keys also fill faturasaati.
                frmhrkverilenteklif.msk_dat_teslimtarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_teslimtarihi)
            Case "alinantekliftekliftarihi"
                frmhrkteklifalinan.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_faturatarihi)
                frmhrkteklifalinan.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "alinanteklifteslimtarihi"
                frmhrkteklifalinan.msk_dat_teslimtarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_teslimtarihi)
            Case "satisfaturasifaturatarihi"
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
                frmhrkfaturasatis.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "satisfaturasivadetarihi"
                frmhrkfaturasatis.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
            Case "satisfaturasifiilisevktarihi"
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
            Case "hizlisatisfaturasifaturatarihi"
                ' This is the same three-key set as the satis invoice, aimed at
                ' frmhrkfaturaperakendesatis. The key prefix here is hizlisatis, which does not
                ' follow the form name.
                frmhrkfaturaperakendesatis.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_faturatarihi)
                frmhrkfaturaperakendesatis.msk_dat_faturasaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "hizlisatisfaturasivadetarihi"
                frmhrkfaturaperakendesatis.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_vadetarihi)
            Case "hizlisatisfaturasifiilisevktarihi"
                frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi)
            Case "faturalistesifaturatarihi"
                frmlstfaturaliste.msk_dat_faturatarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstfaturaliste.msk_dat_faturatarihi)
            Case "faturalistesifaturatarihi1"
                frmlstfaturaliste.msk_dat_faturatarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstfaturaliste.msk_dat_faturatarihi1)
            Case "tahsilatmakbuztarihi"
                ' Each kasa and banka receipt key writes both makbuztarihi and makbuzsaati. Each
                ' of these entry forms has only one date box reachable from this handler.
                frmhrkkasayatahsilat.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkkasayatahsilat.msk_dat_makbuztarihi)
                frmhrkkasayatahsilat.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "odememakbuztarihi"
                frmhrkkasadanodeme.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkkasadanodeme.msk_dat_makbuztarihi)
                frmhrkkasadanodeme.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "virmanmakbuztarihi"
                frmhrkkasaralasivirman.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkkasaralasivirman.msk_dat_makbuztarihi)
                frmhrkkasaralasivirman.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "tahsilatbankamakbuztarihi"
                frmhrkbankatahsil.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankatahsil.msk_dat_makbuztarihi)
                frmhrkbankatahsil.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "tediyebankamakbuztarihi"
                frmhrkbankatediye.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankatediye.msk_dat_makbuztarihi)
                frmhrkbankatediye.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "gelenhavalebankamakbuztarihi"
                frmhrkbankagelenhavale.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankagelenhavale.msk_dat_makbuztarihi)
                frmhrkbankagelenhavale.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "gidenhavalebankamakbuztarihi"
                frmhrkbankagidenhavale.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankagidenhavale.msk_dat_makbuztarihi)
                frmhrkbankagidenhavale.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "virmanbankamakbuztarihi"
                frmhrkbankavirman.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankavirman.msk_dat_makbuztarihi)
                frmhrkbankavirman.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "parayatirmabankamakbuztarihi"
                frmhrkbankayaparayatirma.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankayaparayatirma.msk_dat_makbuztarihi)
                frmhrkbankayaparayatirma.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "paracekmebankamakbuztarihi"
                frmhrkbankadanparacekme.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkbankadanparacekme.msk_dat_makbuztarihi)
                frmhrkbankadanparacekme.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "cariislemlerilistesimakbuztarihi"
                ' The cariislem list takes four keys: makbuztarihi and vadetarihi, each with a
                ' plain and a 1-suffixed variant. This gives two independent pairs of boxes on the
                ' same form.
                frmlstcariislem.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislem.msk_dat_makbuztarihi)
            Case "cariislemlerilistesimakbuztarihi1"
                frmlstcariislem.msk_dat_makbuztarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislem.msk_dat_makbuztarihi1)
            Case "cariislemlerilistesivadetarihi"
                frmlstcariislem.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislem.msk_dat_vadetarihi)
            Case "cariislemlerilistesivadetarihi1"
                frmlstcariislem.msk_dat_vadetarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislem.msk_dat_vadetarihi1)
            Case "cariislemlerilistesitaksitmakbuztarihi"
                ' frmlstcariislemtaksit mirrors that four-key layout with the same box names,
                ' under keys that add taksit.
                frmlstcariislemtaksit.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislemtaksit.msk_dat_makbuztarihi)
            Case "cariislemlerilistesitaksitmakbuztarihi1"
                frmlstcariislemtaksit.msk_dat_makbuztarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislemtaksit.msk_dat_makbuztarihi1)
            Case "cariislemlerilistesitaksitvadetarihi"
                frmlstcariislemtaksit.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislemtaksit.msk_dat_vadetarihi)
            Case "cariislemlerilistesitaksitvadetarihi1"
                frmlstcariislemtaksit.msk_dat_vadetarihi1.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmlstcariislemtaksit.msk_dat_vadetarihi1)
            Case "cariborcmakbuztarihi"
                ' On frmhrkcariborc and frmhrkcarialacak, the makbuztarihi key writes the date and
                ' the time, while the vadetarihi key writes the date only.
                frmhrkcariborc.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkcariborc.msk_dat_makbuztarihi)
                frmhrkcariborc.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "cariborcvadetarihi"
                frmhrkcariborc.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkcariborc.msk_dat_vadetarihi)
            Case "carialacakmakbuztarihi"
                frmhrkcarialacak.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkcarialacak.msk_dat_makbuztarihi)
                frmhrkcarialacak.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "carialacakvadetarihi"
                frmhrkcarialacak.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrkcarialacak.msk_dat_vadetarihi)
            Case "cariborctaksitmakbuztarihi"
                ' For frmhrksenetgirisi, this makbuztarihi key writes the date only. The
                ' makbuzsaati box is filled by the vadetarihi key below, so a pick made only under
                ' this key leaves the time box as it was.
                frmhrksenetgirisi.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksenetgirisi.msk_dat_makbuztarihi)
            Case "cariborctaksitvadetarihi"
                frmhrksenetgirisi.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksenetgirisi.msk_dat_vadetarihi)
                frmhrksenetgirisi.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "carialacaktaksitmakbuztarihi"
                ' frmhrksenetcikis follows the frmhrkcarialacak pattern instead: the time goes
                ' with makbuztarihi, and the date goes alone with vadetarihi.
                frmhrksenetcikis.msk_dat_makbuztarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksenetcikis.msk_dat_makbuztarihi)
                frmhrksenetcikis.msk_dat_makbuzsaati.Text = dtp_dat_tarih.Value.ToLongTimeString
            Case "carialacaktaksitvadetarihi"
                frmhrksenetcikis.msk_dat_vadetarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(frmhrksenetcikis.msk_dat_vadetarihi)
            Case "stokhareketraporilktarih"
                ' Each report form takes an ilktarih key and a sontarih key, and the two boxes are
                ' filled independently. Nothing here compares them, so the two dates are passed
                ' through exactly as picked, in any order.
                rpstokhareket.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpstokhareket.msk_dat_ilktarih)
            Case "stokhareketraporsontarih"
                rpstokhareket.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpstokhareket.msk_dat_sontarih)
            Case "stokdurumraporilktarih"
                rpstokdurum.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpstokdurum.msk_dat_ilktarih)
            Case "stokdurumraporsontarih"
                rpstokdurum.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpstokdurum.msk_dat_sontarih)
            Case "stokmaliyetraporilktarih"
                ' The stokmaliyet keys point at rpmaliyetlistesi, so here too the key prefix and
                ' the form name differ.
                rpmaliyetlistesi.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpmaliyetlistesi.msk_dat_ilktarih)
            Case "stokmaliyetraporsontarih"
                rpmaliyetlistesi.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpmaliyetlistesi.msk_dat_sontarih)
            Case "faturaraporilktarih"
                rpfaturaliste.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpfaturaliste.msk_dat_ilktarih)
            Case "faturaraporsontarih"
                rpfaturaliste.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpfaturaliste.msk_dat_sontarih)
            Case "cariextreraporilktarih"
                rpcariextre.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpcariextre.msk_dat_ilktarih)
            Case "cariextreraporsontarih"
                rpcariextre.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpcariextre.msk_dat_sontarih)
            Case "caridurumraporilktarih"
                rpcaridurum.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpcaridurum.msk_dat_ilktarih)
            Case "caridurumraporsontarih"
                rpcaridurum.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpcaridurum.msk_dat_sontarih)
            Case "cariozetraporilktarih"
                rpcariozet.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpcariozet.msk_dat_ilktarih)
            Case "cariozetraporsontarih"
                rpcariozet.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpcariozet.msk_dat_sontarih)
            Case "rpaylikalissatisilktarih"
                ' These two keys begin with the form name rpaylikalissatis itself rather than with
                ' a separate prefix.
                rpaylikalissatis.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpaylikalissatis.msk_dat_ilktarih)
            Case "rpaylikalissatissontarih"
                rpaylikalissatis.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpaylikalissatis.msk_dat_sontarih)
            Case "kasadurumraporilktarih"
                rpkasadurum.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpkasadurum.msk_dat_ilktarih)
            Case "kasadurumraporsontarih"
                rpkasadurum.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpkasadurum.msk_dat_sontarih)
            Case "kasahareketraporilktarih"
                ' This is the last case. The kasa report boxes are date-only, like those on every
                ' rp form above; none of these forms receives a time string.
                rpkasahareket.msk_dat_ilktarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpkasahareket.msk_dat_ilktarih)
            Case "kasahareketraporsontarih"
                rpkasahareket.msk_dat_sontarih.Text = dtp_dat_tarih.Value.ToShortDateString
                vtb.tarihduzelt(rpkasahareket.msk_dat_sontarih)

        End Select
    End Sub

    ''' <summary>
    ''' CloseUp fires when the dropdown closes, whether or not a date was clicked. Dismissing the
    ''' dropdown, or clicking the date already shown, raises no ValueChanged, so no box is written,
    ''' yet the form still closes.
    ''' </summary>
    Private Sub dtp_dat_tarih_CloseUp(sender As Object, e As EventArgs) Handles dtp_dat_tarih.CloseUp
        ' This is the only Close call in this form's code. Editing the date in the picker's text
        ' part without opening the dropdown still updates the target box, but leaves this form
        ' open.
        Close()
    End Sub
End Class
