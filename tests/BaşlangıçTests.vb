''' <summary>
''' Checks program start-up against a database file. Başlat opens the program on a path from
''' YeniDosya and returns the form whose LBLdemo is read; Ekle writes rows; Değerler reads one
''' column back; Kapat ends each session. The first test starts on a new file and expects the listed
''' tables, the ProgramDisi day columns, the default roles in order and the DEMO label. The second
''' writes period, school and teacher rows using the older name of a retired role, then calls Kapat
''' and Başlat again on the same file. It expects the loaded globals and the renamed role.
''' </summary>
Public Class BaşlangıçTests

    <Fact>
    Public Sub YeniVeritabanındaTablolarVeVarsayılanGörevlerKurulurVeDemoGörünür()
        Dim f = Başlat(YeniDosya("yeni"))
        Try
            Dim tablolar As New List(Of String)
            ' adSchemaTables lists every table in the file, so the loop only checks that each name
            ' is present. Extra tables do not fail the test.
            Dim r = ptjModul.conn.OpenSchema(ADODB.SchemaEnum.adSchemaTables)
            Do While Not r.EOF
                tablolar.Add(r.Fields("TABLE_NAME").Value)
                r.MoveNext()
            Loop
            For Each t In {"açıklama", "Sabitler", "Ögretmenler", "ücretkodları", "ücrettürleri", "GörevParametreleri",
                           "ProgramBilgileri", "Kurumdisi", "nöbetaçıklama", "ayicidegisiklik", "görevkayıtları",
                           "aktifpuantaj", "tatiller", "sevkraporizin", "izinlidersler", "kesintiler", "ProgramDisi",
                           "Nöbetler", "NöbetYerleri", "NöbetYerleriMüdYrd", "NöbetYeritarih", "zz_katsayilar",
                           "zz_vergidilimleri", "zz_istisna", "zz_edücreti", "zz_kümülatif", "zz_nakit_veriler", "zz_nakit_kodlar"}
                Assert.Contains(t, tablolar)
            Next
            Dim kolonlar As New List(Of String)
            r = New ADODB.Recordset
            ' The query is opened only to read field names. Day columns must be padded to two
            ' digits, so "01" and "31" exist and "1" does not.
            r.Open("select * from ProgramDisi", ptjModul.conn)
            For i = 0 To r.Fields.Count - 1
                kolonlar.Add(r.Fields(i).Name)
            Next
            Assert.Contains("01", kolonlar)
            Assert.Contains("31", kolonlar)
            Assert.DoesNotContain("1", kolonlar)
            ' Assert.Equal on a sequence also checks order, so the default roles must come back in
            ' exactly this order.
            Assert.Equal({"ÜCRETLİ ÖĞRETMEN", "UZMAN", "USTA ÖĞRETİCİ", "USTA ÖĞRETİCİ - EMEKLİ", "ÜCRETLİ ÖĞRETMEN - EMEKLİ"},
                         Değerler("GörevParametreleri", "personel"))
            Assert.Equal("DEMO", f.LBLdemo.Text)
        Finally
            ' Kapat sits in Finally, so it is called even when an assertion above fails.
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub KayıtlıVeritabanındaDönemVeOkulBilgileriYüklenirEskiGörevAdıDüzelir()
        Dim yol = YeniDosya("dolu")
        Başlat(yol)
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "MART", "baştarih", "01.03.2024", "bittarih", "31.03.2024", "dosyaadi", "mart", "dosyayolu", "/tmp/mart.db")
        Ekle("Sabitler", "okuladı", "ATATÜRK LİSESİ", "ilçe", "ÇANKAYA", "düzenadsoyad", "AYŞE KAYA", "onayünvan", "OKUL MÜDÜRÜ")
        ' a database from before the role was renamed
        ptjModul.conn.Execute("update GörevParametreleri set personel='EMEKLİ ÜCRETLİ ÖĞRETMEN' where personel='ÜCRETLİ ÖĞRETMEN - EMEKLİ'")
        ' The teacher also carries the older role name, so after the restart both tables must hold
        ' the new one.
        Ekle("Ögretmenler", "tcno", "1", "görevi", "EMEKLİ ÜCRETLİ ÖĞRETMEN")
        Kapat()
        Başlat(yol)
        Try
            Assert.Equal("2024", PuantajYılı)
            Assert.Equal("MART", PuantajAyı)
            Assert.Equal("01.03.2024", PuantajBaşTarih)
            Assert.Equal("31.03.2024", PuantajBitTarih)
            Assert.Equal("/tmp/mart.db", Puantajyolu)
            Assert.Equal("ATATÜRK LİSESİ", OkulAdı)
            Assert.Equal("AYŞE KAYA", DüzenAdSoyad)
            Assert.Equal("OKUL MÜDÜRÜ", OnayÜnvan)
            ' The teacher's role is rewritten to the new name rather than left under the old one.
            Assert.Equal({"ÜCRETLİ ÖĞRETMEN - EMEKLİ"}, Değerler("Ögretmenler", "görevi"))
            ' Single rather than Contains: the new role name must appear once, not twice after the
            ' rename.
            Assert.Single(Değerler("GörevParametreleri", "personel").Where(Function(p) p = "ÜCRETLİ ÖĞRETMEN - EMEKLİ"))
            Assert.Equal(2.0, ücDestek)
        Finally
            Kapat()
        End Try
    End Sub
End Class
