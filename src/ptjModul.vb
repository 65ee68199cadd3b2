' Shared state and helpers for a program that keeps its data in an Access file opened through
' ADODB. Public module fields hold the open connection, working recordsets, settings read from the
' Sabitler table and the active puantaj period. The data routines need a set order: BaglantıAc
' opens conn from AccYolu, then TablolarınKontrolü creates any missing table or Text column, and
' only then can SabitlerBilgiAl, AktifPuantajYükle and the GörevParametreleri find-or-add routines
' read or write columns by name. Many routines reassign the module-level rs, and
' KolonKontrolEt_Ekle reassigns rs2, so a routine that holds one of them open loses it if it calls
' another that replaces it. The rest are stand-alone helpers: number-to-words conversion in
' Turkish, month and weekday name lookups, a per-character code mapping and a dash-separated
' character code encoding.
Imports ADODB
Imports Pssw
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Security.Cryptography
Imports System.Math

Module ptjModul
    Public bClose As Boolean
    Public ÖgrtSIRANO As Integer
    Public ÖgrtTCNO As String
    Public ÖgrtADSOYAD As String
    Public ÖgrtGÖREV As String
    Public ÖgrtMAX As Integer

    '               AKTİFLEŞTİRME değişkenleri            '
    Public sayi, di, kod As Double

    Public RandomSayı As String
    Public Lisans1 As String
    Public Lisans2 As String

    '', ptjModullannda Tanımlanan Değişkenler Alanı'
    Public DemoBoolean As Boolean
    Public BaşTarih As String
    Public BitTarih As String
    Public KalanGünSayısı As Integer
    Public SonTarih As String
    Public LisansGünFarkı As Integer
    Public SonkulTarih As String
    Public UidKodu As String
    Public KRkodu As String
    ''' <summary>
    ''' KrmKodu is filled from the Sabitler table by SabitlerBilgiAl.
    ''' </summary>
    Public KrmKodu As String
    Public BTkodu As String
    ''' <summary>
    ''' PrgKodu receives the nine-digit number drawn in ProgramKoduüret, held as text.
    ''' </summary>
    Public PrgKodu As String
    Public HDkodu As String
    Public LsnKod1 As String
    Public LsnKod2 As String
    Public HDSeriNo As String
    Public LsnTarih As Double
    Public TarihHatalı As Boolean

    Public PasWord As Psw

    ''' <summary>
    ''' The one connection that every table routine in this module uses. BaglantıAc creates and
    ''' opens it, and BaglantıKapat closes it and sets it to Nothing, so a routine that runs after
    ''' BaglantıKapat finds it Nothing.
    ''' </summary>
    Public conn As Connection
    Public connA As Connection

    ''' <summary>
    ''' Working recordset for the loaders and the find-or-add routines. Each of them puts a new
    ''' Recordset here, and all but EmekliGörevEkle close it and set it back to Nothing before
    ''' returning.
    ''' </summary>
    Public rs As Recordset
    ''' <summary>
    ''' rs2 is the recordset that KolonKontrolEt_Ekle opens and closes for each column check.
    ''' </summary>
    Public rs0, rs1, rs2 As Recordset
    Public RSKont As Recordset

    ''' <summary>
    ''' TabloAdı holds the table being checked inside TablolarınKontrolü and is overwritten for
    ''' every table, so once that routine returns it still holds the last table handled,
    ''' zz_nakit_kodlar.
    ''' </summary>
    Public TabloAdı As String
    Public TblKontrol As Boolean

    ''' <summary>
    ''' BaglantıAc sets YöneticiSifre and VTsifre and passes VTsifre to Jet as the database
    ''' password. AccYolu is the file path it opens.
    ''' </summary>
    Public YöneticiSifre As String
    Public KulAdı As String
    Public KulSifre As String
    Public VTsifre As String
    Public AccYolu As String
    Public AccYolu2 As String

    Public AlanKontrol As Boolean

    ''' <summary>
    ''' Settings copied from the first Sabitler row by SabitlerBilgiAl. They are kept as text even
    ''' where the value is numeric, such as katsayı and the gösterge fields.
    ''' </summary>
    Public il As String
    Public ilçe As String
    Public OkulAdı As String
    Public DüzenAdSoyad As String
    Public DüzenÜnvan As String
    Public OnayAdSoyad As String
    Public OnayÜnvan As String
    Public ŞubeMüdürü As String
    Public ŞubeMüdürüÜnvan As String
    Public MEMmüdürü As String
    Public MEMmüdürüÜnvan As String
    Public MaaşKatsayı As String
    Public NorGös1 As String
    Public NorGös2 As String
    Public TkursGös1 As String
    Public TkursGös2 As String
    Public PuantajHesaplama As String
    Public OSKHiz As String
    Public RehGündüz As String
    Public RpSiyahBeyaz As String
    Public Esitücret As String
    Public iiGündüz As String
    Public ii110 As String
    ''' <summary>
    ''' ücDestek is the only numeric setting that SabitlerBilgiAl fills. An empty, zero or
    ''' non-numeric ücretlidestek value becomes 2 there.
    ''' </summary>
    Public ücDestek As Double
    Public RehberlikÖdeme As String
    Public SosKulüpÖdeme As String
    Public HaftasonuEkders As String
    Public DBSatYük As String
    Public DBSütGen As String
    Public DByazi As String
    Public DBkalin As String
    Public DNSatYük As String
    Public DNSütGen As String
    Public DNyazi As String
    Public DNkalin As String
    ''' <summary>
    ''' KurumAnteti is built by SabitlerBilgiAl as a multi-line letterhead. It is assigned only when
    ''' Sabitler has a row.
    ''' </summary>
    Public KurumAnteti As String

    Public DemoKont As Boolean
    ''' <summary>
    ''' Period fields loaded by AktifPuantajYükle from the aktifpuantaj table. All six are strings,
    ''' and each becomes an empty string when its column holds Null.
    ''' </summary>
    Public PuantajYılı As String
    Public PuantajAyı As String
    Public PuantajBaşTarih As String
    Public PuantajBitTarih As String
    Public Puantajyolu As String
    Public Puantajismi As String

    Public Ekim29 As String
    Public Nisan23 As String
    Public Mayıs19 As String
    Public Ocak1 As String
    Public Mayıs1 As String

    Public ygnbt1 As String
    Public ygnbt2 As String
    Public ygnbt3 As String
    Public ygddh As String
    Public ygegzersiz As String
    Public ygdyk As String
    Public ygiyep As String
    Public ygdestek As String
    Public ygrehber As String

    Public YılNo As String
    Public AyNo As String
    Public GünNo As String

    ''' <summary>
    ''' Maps a Turkish month name, written exactly as in the upper-case list, to its number from 1
    ''' to 12; for example "EKİM" gives 10. Any other string, including an empty one, falls through
    ''' the Select Case and returns the starting value 0, so callers must treat 0 as no match.
    ''' </summary>
    Public Function AyNoAl(ByVal xAyadı As String) As Integer
        AyNoAl = 0
        Select Case xAyadı
            Case "OCAK" : AyNoAl = 1
            Case "ŞUBAT" : AyNoAl = 2
            Case "MART" : AyNoAl = 3
            Case "NİSAN" : AyNoAl = 4
            Case "MAYIS" : AyNoAl = 5
            Case "HAZİRAN" : AyNoAl = 6
            Case "TEMMUZ" : AyNoAl = 7
            Case "AĞUSTOS" : AyNoAl = 8
            Case "EYLÜL" : AyNoAl = 9
            Case "EKİM" : AyNoAl = 10
            Case "KASIM" : AyNoAl = 11
            Case "ARALIK" : AyNoAl = 12
        End Select
    End Function
    ''' <summary>
    ''' Writes an amount in words with a lira part and a kuruş part, passing each part to cevir. A
    ''' whole amount returns cevir's words alone, with no TL suffix. Otherwise the integer part and
    ''' the fraction times 100 are converted separately: 12.5 gives cevir(12) = "Onİki" and
    ''' cevir(50) = "Elli", so the result is "Onİki TL Elli KR".
    ''' </summary>
    Public Function ParaCevir(ByVal para As Double)
        If Not IsNumeric(sayi) Then
            ParaCevir = "Hata"
            Exit Function
        End If
        If para - Int(para) = 0 Then
            ParaCevir = cevir(para)
        Else

            ' para yazıyla yazılıyor
            Dim mTam As String, mTaks As String
            ' cevir rounds its argument with Math.Round, which rounds a half to the even
            ' neighbour, so a fraction of 0.125 becomes 12.5 and then 12 kuruş, not 13.
            mTam = cevir(Int(para))
            'Int(Para) ile lirayı bulur
            mTaks = cevir((para - Int(para)) * 100)
            '(Para - Int(Para))*100 ile kuruşu bulur
            mTaks = Mid(mTaks, 1, 1) + Mid(mTaks, 2, Len(mTaks) - 1)
            ' Spaces and the TL and KR labels separate the two parts here. YaziyaCevir instead
            ' joins them with "Virgül" and no spaces.
            ParaCevir = mTam + " TL " + mTaks + " KR"
        End If
    End Function
    ''' <summary>
    ''' Turns a number of at most 15 digits, after rounding it with Math.Round, into Turkish words
    ''' written without spaces. The digits are left-padded to 15 places and read as five groups of
    ''' three, for trilyon, milyar, milyon, bin and units. Each group that has a digit gets its
    ''' hundreds, tens and ones words, followed by its scale word from Ikilier.
    ''' </summary>
    Private Function cevir(ByVal sayi As Double)
        Dim Birler(9) As String
        Dim Onlar(9) As String
        Dim Ikilier(4) As String
        ' UcKademe is used at indexes 1 to 15 and Gercegi at 1 to 3. Index 0 of each stays unused,
        ' so the Mid positions and the group offsets line up with no shift.
        Dim UcKademe(15) As Object
        Dim Gercegi(3) As Object
        Birler(0) = ""
        Birler(1) = "Bir"
        Birler(2) = "İki"
        Birler(3) = "Üç"
        Birler(4) = "Dört"
        Birler(5) = "Beş"
        Birler(6) = "Altı"
        Birler(7) = "Yedi"
        Birler(8) = "Sekiz"
        Birler(9) = "Dokuz"
        Onlar(0) = ""
        Onlar(1) = "On"
        Onlar(2) = "Yirmi"
        Onlar(3) = "Otuz"
        Onlar(4) = "Kırk"
        Onlar(5) = "Elli"
        Onlar(6) = "Altmış"
        Onlar(7) = "Yetmiş"
        Onlar(8) = "Seksen"
        Onlar(9) = "Doksan"
        Ikilier(0) = "Trilyon"
        Ikilier(1) = "Milyar"
        Ikilier(2) = "Milyon"
        Ikilier(3) = "Bin"
        Ikilier(4) = ""
        Dim Sayifor As Integer
        Dim Sayi2tr, Sayitr As String
        Dim X, Y As Integer
        ' Str puts a space before a non-negative number and a minus sign before a negative one.
        ' The first character therefore gives the sign: Sayifor is 1 for a space and 0 otherwise,
        ' and the next step removes that first character in both cases.
        Sayi2tr = Str(Math.Round(sayi))
        'sayo yu yaziyla ya cevirecek
        If Left(Sayi2tr, 1) = " " Then Sayifor = 1 Else Sayifor = 0
        Sayi2tr = Right(Sayi2tr, Len(Sayi2tr) - 1)
        'sayi2tr bosluk karakterinden kurtuluyor
        If Len(Sayi2tr) > 15 Then
            ' More than 15 digits cannot fit the five three-digit groups, so such values return
            ' "HATA" instead of words.
            cevir = "HATA"
            Exit Function
        End If
        ' Padding fixes each digit's position: 1250 becomes "000000000001250", so group X always
        ' covers positions X*3+1 to X*3+3 of UcKademe.
        Sayi2tr = Sayi2tr.PadLeft(15, "0"c)

        For X = 1 To 15
            UcKademe(X) = Val(Mid(Sayi2tr, X, 1))
        Next X
        Sayitr = ""
        Dim Grup As String
        Grup = ""
        For X = 0 To 4
            For Y = 1 To 3
                Gercegi(Y) = UcKademe((X * 3) + Y)
            Next Y
            ' A hundreds digit of 1 gives plain "Yüz" rather than "BirYüz". Digits 2 to 9 put
            ' their ones word in front, as in "İkiYüz".
            If Gercegi(1) = 0 Then
                Grup = ""
            ElseIf Gercegi(1) = 1 Then
                Grup = "Yüz"
            Else
                Grup = Birler(Gercegi(1)) + "Yüz"
            End If
            Grup = Grup + Onlar(Gercegi(2)) + Birler(Gercegi(3))
            ' The scale word is added only when the group has a non-zero digit, so 1000000 gives
            ' "BirMilyon" without empty "Bin" or units groups.
            If Grup <> "" Then
                Grup = Grup + Ikilier(X)
            End If
            ' A thousands group of exactly one reads "Bin", not "BirBin". Tracing 1250: group 001
            ' gives "Bin" and group 250 gives "İkiYüzElli", so the result is "BinİkiYüzElli". Only
            ' the exact text "BirBin" is rewritten, so 101000 keeps "YüzBirBin".
            If X = 3 And Grup = "BirBin" Then
                Grup = "Bin"
            End If
            Sayitr = Sayitr + Grup
        Next X
        'Yukardaki iki for döngüsü sayıyı Yzyüz Onon İkili tipe çevirir.
        'sayitr yazıyla yazılmış şey sayi2 rakamları düzenlik varsa bu önemli
        'iysa gercegi rakamın ıkıluk.birlik.onluk durumu

        If Sayitr = "" Then Sayitr = "sıfır"
        ' An all-zero input leaves Sayitr empty, and it becomes "sıfır". A negative input gets the
        ' "eksi" prefix. The first letter is then upper-cased, so -5 gives "EksiBeş" and 0 gives
        ' "Sıfır".
        If Sayifor = 0 Then Sayitr = "eksi" + Sayitr
        'Birinci harfden sonra gelenleri büyük harfle birleştirdim. Belki "Bin İki Yüz İki" şeklinde yazdırılması istenebilir.
        cevir = UCase(Mid(Sayitr, 1, 1)) + Mid(Sayitr, 2, Len(Sayitr) - 1)

        Exit Function
    End Function
    ''' <summary>
    ''' Splits the value the same way as ParaCevir, but joins the integer and fraction words with
    ''' "Virgül" and no spaces. For example, 3.25 gives "Üç" + "Virgül" + "YirmiBeş". A whole number
    ''' returns cevir's words alone. The fraction is always scaled to hundredths before rounding, so
    ''' 3.5 reads "ÜçVirgülElli" and 3.05 reads "ÜçVirgülBeş".
    ''' </summary>
    Public Function YaziyaCevir(ByVal para As Double)
        If Not IsNumeric(sayi) Then
            YaziyaCevir = "Hata"
            Exit Function
        End If
        If para - Int(para) = 0 Then
            YaziyaCevir = cevir(para)
        Else
            Dim mTam As String, mTaks As String
            mTam = cevir(Int(para))
            mTaks = cevir((para - Int(para)) * 100)
            mTaks = Mid(mTaks, 1, 1) + Mid(mTaks, 2, Len(mTaks) - 1)
            YaziyaCevir = mTam + "Virgül" + mTaks
        End If
    End Function
    ''' <summary>
    ''' Shows the state of DemoBoolean on the LBLdemo label of AnaFrm2: True gives "LİSANSLI" in
    ''' dark green, and False gives "DEMO" in red. This module never assigns DemoBoolean, so until
    ''' something sets it, it keeps its default False and the label reads DEMO.
    ''' </summary>
    Public Sub DemoKontrol()
        If DemoBoolean Then
            AnaFrm2.LBLdemo.Text = "LİSANSLI"
            AnaFrm2.LBLdemo.ForeColor = Color.DarkGreen
        Else
            AnaFrm2.LBLdemo.Text = "DEMO"
            AnaFrm2.LBLdemo.ForeColor = Color.Red
        End If

    End Sub
    ''' <summary>
    ''' Maps one character code, as sent by TurkceYap, to another code. Seven specific codes are
    ''' handled by their own branches first. After that, codes 97 to 122 (ASCII a to z) drop by 32
    ''' to 65 to 90, and every other code comes back unchanged. Because 105 is tested before the
    ''' range check, it maps to 221 rather than to 105 - 32 = 73, while 100 maps to 68.
    ''' </summary>
    Public Function trkBuyuk(ByVal key As Integer) As Integer
        If key = 231 Then
            key = 199
        ElseIf key = 254 Then
            key = 222
        ElseIf key = 240 Then
            key = 208
        ElseIf key = 252 Then
            key = 220
        ElseIf key = 253 Then
            key = 73
        ElseIf key = 105 Then
            key = 221
        ElseIf key = 246 Then
            key = 214
        ElseIf key > 96 And key < 123 Then
            key = key - 32
        Else
            If key > 64 And key < 91 Or key = 199 Or key = 222 Or key = 208 Or key = 220 Or key = 73 Or key = 221 Or key = 214 Then
            End If
        End If

        'Buraya dikkat et.FUNCTİONUN DOLMASI İÇİN
        Return key
        'aradaki bosluk yzunden buyuk kucuk degerler alınıyor
    End Function
    ''' <summary>
    ''' Builds a new string by passing each character's Asc code through trkBuyuk and turning the
    ''' result back with Chr, so the output is as long as the input and an empty input returns an
    ''' empty string. Asc and Chr work in the system's ANSI code page, so the mapped codes are read
    ''' in that code page.
    ''' </summary>
    Public Function TurkceYap(ByVal Mmetin As String)
        Dim Hkey As Integer
        Hkey = 0
        TurkceYap = ""
        Dim i As Integer
        For i = 1 To Len(Mmetin)
            Hkey = trkBuyuk(Asc(Mid(Mmetin, i, 1)))
            TurkceYap = TurkceYap & Chr(Hkey)

        Next

    End Function

    ''' <summary>
    ''' Encodes a string as each character's Asc code followed by a dash: "AB" gives "65-66-", and
    ''' an empty input gives an empty string. SifreCöz reads this exact format back.
    ''' </summary>
    Public Function Sifrele(ByVal Passw As String)
        Dim a As String
        a = ""
        Dim ik As String
        ik = ""
        Dim i As Integer
        For i = 1 To Len(Passw)
            a = Asc(Mid(Passw, i, 1)) & "-"
            ik = ik & a
        Next
        Return ik
    End Function
    ''' <summary>
    ''' Reverses Sifrele. At each dash it turns the digits between the previous boundary, tracked in
    ''' s, and that dash into one character with Chr, so "65-66-" gives "AB". A segment is decoded
    ''' only when a dash ends it, so text after the last dash is dropped. An empty or non-numeric
    ''' segment cannot be converted to a character code and throws.
    ''' </summary>
    Public Function SifreCöz(ByVal Passw As String)
        Dim a As String
        a = ""
        Dim ik As String
        ik = ""
        Dim s As Integer
        s = 1
        Dim i As Integer
        For i = 1 To Len(Passw)
            If Mid(Passw, i, 1) = "-" Then
                a = Chr(Mid(Passw, s, i - s))
                s = i + 1
                ik = ik & a
            End If

        Next
        Return ik
    End Function

    ''' <summary>
    ''' Random.Next excludes its upper bound, so the value stored in PrgKodu runs from 100000000 to
    ''' 999999998 and always has nine digits.
    ''' </summary>
    Public Sub ProgramKoduüret()
        Dim rn As System.Random
        rn = New System.Random
        PrgKodu = rn.Next(100000000, 999999999)
    End Sub

    ''' <summary>
    ''' The Static generator is created on the first call and reused afterwards, so successive calls
    ''' continue one sequence. The result is at least Min and below Max. Min equal to Max returns
    ''' Min, and Min greater than Max throws.
    ''' </summary>
    Public Function GetRandom(Min As Integer, Max As Integer) As Integer
        Static Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function
    ''' <summary>
    ''' Loads the active puantaj period from aktifpuantaj into the Puantaj fields, and conn must
    ''' already be open. Every row is visited and overwrites the fields, so when the table holds
    ''' several rows the last one read wins, and an empty table leaves the fields as they were.
    ''' </summary>
    Public Sub AktifPuantajYükle()
        rs = New Recordset
        Dim Sorgu1 As String
        Sorgu1 = "Select * from aktifpuantaj"
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rs.EOF And rs.BOF Then

        Else
            rs.MoveFirst()
            Do While Not rs.EOF
                ' Appending "" turns a Null field into an empty string, so the assignment to a
                ' String field does not fail.
                PuantajYılı = rs.Fields("yıl").Value & ""
                PuantajAyı = rs.Fields("ay").Value & ""
                PuantajBaşTarih = rs.Fields("baştarih").Value & ""
                PuantajBitTarih = rs.Fields("bittarih").Value & ""
                Puantajismi = rs.Fields("dosyaadi").Value & ""
                Puantajyolu = rs.Fields("dosyayolu").Value & ""
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Opens the shared conn on the Access file at AccYolu through the Jet 4.0 OLE DB provider,
    ''' using VTsifre as the database password. It also sets YöneticiSifre. AccYolu must be set
    ''' before the call. There is no error handler here, so a wrong path or password surfaces as an
    ''' exception from conn.Open.
    ''' </summary>
    Sub BaglantıAc()
        Dim db As String
        conn = New Connection
        YöneticiSifre = "YOUR_ADMIN_PASSWORD"
        VTsifre = "YOUR_DB_PASSWORD"
        'db yolu = AccYolu
        db = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
        "Jet OLEDB:Database Password= " & VTsifre & " ;" & _
        "Data Source=" & AccYolu
        conn.Open(db)

    End Sub
    ''' <summary>
    ''' Expects conn to have been opened by BaglantıAc. Afterwards conn is Nothing until BaglantıAc
    ''' runs again.
    ''' </summary>
    Sub BaglantıKapat()
        '' Terkar ile Baglantı Kapatılması
        conn.Close()
        conn = Nothing
    End Sub
    ''' <summary>
    ''' Shows an error number and its description in a critical message box. TabloSil passes
    ''' Err.Number and Err.Description here.
    ''' </summary>
    Public Sub Realhata(HataNo, HataAdı)
        MsgBox("HATA OLUŞTU: " & vbNewLine & "Hata kodu: " & HataNo & vbNewLine & "Hata Adı: " & HataAdı, MsgBoxStyle.Critical, "HATA UYARISI")
    End Sub

    ''' <summary>
    ''' Makes sure GörevParametreleri has a "ÜCRETLİ ÖĞRETMEN" row. It scans for an exact personel
    ''' match and appends a row with maaş "30" only when the scan reaches EOF, so repeated calls add
    ''' nothing. The UZMAN, USTA ÖĞRETİCİ and emekli routines below use the same find-or-add pattern
    ''' with their own name and maaş value.
    ''' </summary>
    Public Sub ÜcretliGörevEkle()
        rs = New Recordset
        Dim Sorgu1 As String
        Sorgu1 = "Select * from GörevParametreleri"
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' On an empty table EOF is already true, so the loop is skipped and the row is added.
        If Not rs.EOF Then rs.MoveFirst()
        Do While Not rs.EOF
            If rs.Fields("personel").Value = "ÜCRETLİ ÖĞRETMEN" Then Exit Do
            rs.MoveNext()
        Loop
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("personel").Value = "ÜCRETLİ ÖĞRETMEN"
            rs.Fields("maaş").Value = "30"
            rs.Update()
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Renames the role "EMEKLİ ÜCRETLİ ÖĞRETMEN" to "ÜCRETLİ ÖĞRETMEN - EMEKLİ" in both
    ''' Ögretmenler.görevi and GörevParametreleri.personel. Opening a recordset on an UPDATE
    ''' statement runs the update. Run before ÜcretliEmekliGörevEkle, the renamed row satisfies that
    ''' routine's search. In the other order, that routine adds a row first and the rename then
    ''' leaves two rows with the same personel.
    ''' </summary>
    Public Sub EmekliGörevEkle()
        Dim Sorgu1 As String
        Sorgu1 = "update Ögretmenler set görevi='ÜCRETLİ ÖĞRETMEN - EMEKLİ' where görevi='EMEKLİ ÜCRETLİ ÖĞRETMEN'"
        rs = New Recordset
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

        Sorgu1 = "update GörevParametreleri set personel='ÜCRETLİ ÖĞRETMEN - EMEKLİ' where personel='EMEKLİ ÜCRETLİ ÖĞRETMEN'"
        rs = New Recordset
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

    End Sub

    ''' <summary>
    ''' Find-or-add for the "UZMAN" role with maaş "40". It adds the row only when no personel value
    ''' matches exactly.
    ''' </summary>
    Public Sub UzmanGörevEkle()
        rs = New Recordset
        Dim Sorgu1 As String
        Sorgu1 = "Select * from GörevParametreleri"
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If Not rs.EOF Then rs.MoveFirst()
        Do While Not rs.EOF
            If rs.Fields("personel").Value = "UZMAN" Then Exit Do
            rs.MoveNext()
        Loop
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("personel").Value = "UZMAN"
            rs.Fields("maaş").Value = "40"
            rs.Update()
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Find-or-add for the "USTA ÖĞRETİCİ" role with maaş "40".
    ''' </summary>
    Public Sub UstaÖgreticiGörevEkle()
        rs = New Recordset
        Dim Sorgu1 As String
        Sorgu1 = "Select * from GörevParametreleri"
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If Not rs.EOF Then rs.MoveFirst()
        Do While Not rs.EOF
            If rs.Fields("personel").Value = "USTA ÖĞRETİCİ" Then Exit Do
            rs.MoveNext()
        Loop
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("personel").Value = "USTA ÖĞRETİCİ"
            rs.Fields("maaş").Value = "40"
            rs.Update()
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Find-or-add for the "USTA ÖĞRETİCİ - EMEKLİ" role with maaş "40".
    ''' </summary>
    Public Sub UstaÖgreticiEmekliGörevEkle()
        rs = New Recordset
        Dim Sorgu1 As String
        Sorgu1 = "Select * from GörevParametreleri"
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If Not rs.EOF Then rs.MoveFirst()
        Do While Not rs.EOF
            If rs.Fields("personel").Value = "USTA ÖĞRETİCİ - EMEKLİ" Then Exit Do
            rs.MoveNext()
        Loop
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("personel").Value = "USTA ÖĞRETİCİ - EMEKLİ"
            rs.Fields("maaş").Value = "40"
            rs.Update()
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Find-or-add for "ÜCRETLİ ÖĞRETMEN - EMEKLİ" with maaş "30". This is the name EmekliGörevEkle
    ''' renames old rows to, so running that routine first avoids a duplicate row.
    ''' </summary>
    Public Sub ÜcretliEmekliGörevEkle()
        rs = New Recordset
        Dim Sorgu1 As String
        Sorgu1 = "Select * from GörevParametreleri"
        rs.Open(Sorgu1, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If Not rs.EOF Then rs.MoveFirst()
        Do While Not rs.EOF
            If rs.Fields("personel").Value = "ÜCRETLİ ÖĞRETMEN - EMEKLİ" Then Exit Do
            rs.MoveNext()
        Loop
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("personel").Value = "ÜCRETLİ ÖĞRETMEN - EMEKLİ"
            rs.Fields("maaş").Value = "30"
            rs.Update()
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Copies the first Sabitler row into the settings fields and reads no other row. Columns are
    ''' fetched by name, so TablolarınKontrolü must have added them first, or the Fields lookup
    ''' fails. An empty table leaves every field as it was.
    ''' </summary>
    Public Sub SabitlerBilgiAl()
        rs = New Recordset
        rs.Open("Select * from Sabitler", conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rs.EOF And rs.BOF Then

        Else
            rs.MoveFirst()
            ' A dotted placeholder letterhead is set first and kept unless both okuladı and ilçe
            ' are filled. The letterhead built from those two values ends without a line break,
            ' unlike the placeholder.
            KurumAnteti = "T.C." & vbNewLine
            KurumAnteti = KurumAnteti & ".........  KAYMAKAMLIĞI" & vbNewLine
            KurumAnteti = KurumAnteti & "........................ Anadolu Lisesi Müdürlüğü" & vbNewLine
            KrmKodu = rs.Fields("KrmKodu").Value & ""
            OkulAdı = rs.Fields("okuladı").Value & ""
            ilçe = rs.Fields("ilçe").Value & ""
            If OkulAdı <> "" And ilçe <> "" Then
                KurumAnteti = "T.C." & vbNewLine
                KurumAnteti = KurumAnteti & ilçe & " KAYMAKAMLIĞI" & vbNewLine
                KurumAnteti = KurumAnteti & OkulAdı & " Müdürlüğü"
            End If
            il = rs.Fields("il").Value & ""
            DüzenAdSoyad = rs.Fields("DüzenAdSoyad").Value & ""
            DüzenÜnvan = rs.Fields("düzenünvan").Value & ""
            OnayAdSoyad = rs.Fields("OnayAdSoyad").Value & ""
            OnayÜnvan = rs.Fields("OnayÜnvan").Value & ""
            ŞubeMüdürü = rs.Fields("ŞubeMüdürü").Value & ""
            ŞubeMüdürüÜnvan = rs.Fields("ŞubeMüdürüÜnvan").Value & ""
            MEMmüdürü = rs.Fields("MEMmüdürü").Value & ""
            MEMmüdürüÜnvan = rs.Fields("MEMmüdürüÜnvan").Value & ""
            MaaşKatsayı = rs.Fields("katsayı").Value & ""
            NorGös1 = rs.Fields("gündüzgösterge").Value & ""
            NorGös2 = rs.Fields("gecegösterge").Value & ""
            TkursGös1 = rs.Fields("kursgündüzgösterge").Value & ""
            TkursGös2 = rs.Fields("kursgecegösterge").Value & ""
            PuantajHesaplama = rs.Fields("puantajhesaplama").Value & ""
            OSKHiz = rs.Fields("OSKHiz").Value & ""
            RehGündüz = rs.Fields("rehgündüz").Value & ""
            RpSiyahBeyaz = rs.Fields("rpsiyahbeyaz").Value & ""
            Esitücret = rs.Fields("esitücret").Value & ""
            iiGündüz = rs.Fields("iigündüz").Value & ""
            ii110 = rs.Fields("ii110").Value & ""
            RehberlikÖdeme = rs.Fields("rehberlik").Value & ""
            SosKulüpÖdeme = rs.Fields("soskulüp").Value & ""
            HaftasonuEkders = rs.Fields("haftasonuekders").Value & ""
            ücDestek = Val(rs.Fields("ücretlidestek").Value & "")
            ' Val returns 0 for empty or non-numeric text, so those cases and a stored 0 all fall
            ' back to 2.
            If ücDestek = 0 Then ücDestek = 2
            DBSatYük = rs.Fields("DBSatYük").Value & ""
            DBSütGen = rs.Fields("DBSütGen").Value & ""
            DByazi = rs.Fields("DByazi").Value & ""
            DBkalin = rs.Fields("DBkalin").Value & ""

            DNSatYük = rs.Fields("DNSatYük").Value & ""
            DNSütGen = rs.Fields("DNSütGen").Value & ""
            DNyazi = rs.Fields("DNyazi").Value & ""
            DNkalin = rs.Fields("DNkalin").Value & ""

            ' Empty display settings get defaults, and the values stay text: NorGös1 becomes
            ' "140", and DBkalin becomes "Kalın".
            If NorGös1 = "" Then NorGös1 = "140"
            If NorGös2 = "" Then NorGös2 = "150"
            If TkursGös1 = "" Then TkursGös1 = "280"
            If TkursGös2 = "" Then TkursGös2 = "300"
            If DBSatYük = "" Then DBSatYük = "180"
            If DBSütGen = "" Then DBSütGen = "220"
            If DByazi = "" Then DByazi = "5"
            If DBkalin = "" Then DBkalin = "Kalın"
            If DNSatYük = "" Then DNSatYük = "180"
            If DNSütGen = "" Then DNSütGen = "220"
            If DNyazi = "" Then DNyazi = "6"
            If DNkalin = "" Then DNkalin = "Normal"

        End If

        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Drops the named table on the given connection. Any error, such as a table that does not
    ''' exist, is shown through Realhata and the function returns without raising it further. The
    ''' name is placed into the statement as given.
    ''' </summary>
    Public Function TabloSil(ByVal BaglantıAdı As Connection, ByVal TabloAdı As String)
        On Error GoTo L0
        BaglantıAdı.Execute("Drop TABLE " & TabloAdı)
        Exit Function
L0:
        Call Realhata(Err.Number, Err.Description)
    End Function
    '
    Public Sub TablolarınKontrolü()

        ' Brings the schema up to the layout the rest of the program reads, and conn must be open.
        ' For each table it creates the table with a single Text column sıra when TabloKontrol
        ' does not find it, then adds each listed column that is missing, always as Text. No table
        ' or column is altered or dropped here, so repeated runs only add what is missing. Each
        ' column check reopens the whole table, so the run time grows with the number of columns
        ' listed.
        TabloAdı = "açıklama"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "açıklama")


        TabloAdı = "Sabitler"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "KrmKodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "okuladı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ilçe")
        KolonKontrolEt_Ekle(conn, TabloAdı, "il")
        KolonKontrolEt_Ekle(conn, TabloAdı, "düzenadsoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "düzenünvan")
        KolonKontrolEt_Ekle(conn, TabloAdı, "OnayAdSoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "onayünvan")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ŞubeMüdürü")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ŞubeMüdürüÜnvan")
        KolonKontrolEt_Ekle(conn, TabloAdı, "MEMmüdürü")
        KolonKontrolEt_Ekle(conn, TabloAdı, "MEMmüdürüÜnvan")
        KolonKontrolEt_Ekle(conn, TabloAdı, "katsayı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gündüzgösterge")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gecegösterge")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kursgündüzgösterge")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kursgecegösterge")
        KolonKontrolEt_Ekle(conn, TabloAdı, "puantajhesaplama")
        KolonKontrolEt_Ekle(conn, TabloAdı, "OSKHiz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rehgündüz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rpsiyahbeyaz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "esitücret")
        KolonKontrolEt_Ekle(conn, TabloAdı, "iigündüz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ii110")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rehberlik")
        KolonKontrolEt_Ekle(conn, TabloAdı, "soskulüp")
        KolonKontrolEt_Ekle(conn, TabloAdı, "haftasonuekders")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ücretlidestek")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DBSatYük")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DBSütGen")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DByazi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DBkalin")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DNSatYük")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DNSütGen")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DNyazi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "DNkalin")

        TabloAdı = "Ögretmenler"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "adısoyadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "görevi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "branşı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ibanno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "hesaplama")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kadro")
        KolonKontrolEt_Ekle(conn, TabloAdı, "baslamatarihi")


        TabloAdı = "ücretkodları"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "veritipi")


        TabloAdı = "ücrettürleri"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tür_kodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ekders_türü")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ekders_türü_kısa")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kbs_kodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ii_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "23_nisan_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "19_mayis_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "29_ekim_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "30_agustos_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "1_ocak_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "1_mayıs_ödeme")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ddhp_dahilmi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "maas_dahilmi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "programda_göster")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ödeme_yap")

        TabloAdı = "GörevParametreleri"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "personel")
        KolonKontrolEt_Ekle(conn, TabloAdı, "enfazla")
        KolonKontrolEt_Ekle(conn, TabloAdı, "maaş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "zorunluekders")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yönetimpdr")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yönetimpdrYT")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yönetimpdrŞT")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yönetimpdrAT")

        TabloAdı = "ProgramBilgileri"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetgünü")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rehberlikvar")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rehberlikgün")
        KolonKontrolEt_Ekle(conn, TabloAdı, "fiilirehberlik")
        KolonKontrolEt_Ekle(conn, TabloAdı, "eödestek")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kulüpvar")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kulüpgün")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kod")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Pzt")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Sal")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Çrş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Prş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Cum")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Cmt")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Paz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "TOPLAM")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetyeri")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetdurumu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetyerkodu")

        TabloAdı = "Kurumdisi"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kod")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Pzt")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Sal")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Çrş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Prş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Cum")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Cmt")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Paz")

        TabloAdı = "nöbetaçıklama"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "v1")

        TabloAdı = "ayicidegisiklik"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ay")
        KolonKontrolEt_Ekle(conn, TabloAdı, "haftano")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih3")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih4")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih5")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih6")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih7")
        KolonKontrolEt_Ekle(conn, TabloAdı, "görev")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetgünü")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rehberlikvar")
        KolonKontrolEt_Ekle(conn, TabloAdı, "rehberlikgün")
        KolonKontrolEt_Ekle(conn, TabloAdı, "fiilirehberlik")
        KolonKontrolEt_Ekle(conn, TabloAdı, "eödestek")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kulüpvar")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kulüpgün")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kod")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Pzt")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Sal")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Çrş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Prş")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Cum")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Cmt")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Paz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "TOPLAM")

        TabloAdı = "görevkayıtları"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "adsoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kod")
        KolonKontrolEt_Ekle(conn, TabloAdı, "görev")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ekderssaati")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kes")
        KolonKontrolEt_Ekle(conn, TabloAdı, "dersegirdi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "derssaati")
        KolonKontrolEt_Ekle(conn, TabloAdı, "açıklama")


        TabloAdı = "aktifpuantaj"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ay")
        KolonKontrolEt_Ekle(conn, TabloAdı, "baştarih")
        KolonKontrolEt_Ekle(conn, TabloAdı, "bittarih")
        KolonKontrolEt_Ekle(conn, TabloAdı, "dosyaadi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "dosyayolu")

        TabloAdı = "tatiller"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "29ekim")
        KolonKontrolEt_Ekle(conn, TabloAdı, "23nisan")
        KolonKontrolEt_Ekle(conn, TabloAdı, "19mayıs")
        KolonKontrolEt_Ekle(conn, TabloAdı, "1ocak")
        KolonKontrolEt_Ekle(conn, TabloAdı, "1mayıs")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygnbt3")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygnbt2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygnbt1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygddh")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygegzersiz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygdyk")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygiyep")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygdestek")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ygrehber")

        ' tatiller gets one Text column per day, named "1" to "31" without padding. sevkraporizin
        ' below uses the same names.
        For i As Integer = 1 To 31
            Call KolonKontrolEt_Ekle(conn, TabloAdı, CStr(i))
        Next

        TabloAdı = "sevkraporizin"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "adsoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayadı")
        For i As Integer = 1 To 31
            Call KolonKontrolEt_Ekle(conn, TabloAdı, CStr(i))
        Next
        'ŞimdiColum'ların tüm hepsini bir for döndgüsüne alıp bir tane yazıyoruz artık

        TabloAdı = "izinlidersler"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih")
        KolonKontrolEt_Ekle(conn, TabloAdı, "derssaati")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetdurumu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "dykdurumu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "egzersizdurumu")

        TabloAdı = "kesintiler"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "adsoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Kod")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Tip")
        KolonKontrolEt_Ekle(conn, TabloAdı, "Kesinti")
        KolonKontrolEt_Ekle(conn, TabloAdı, "AÇIKLAMA")


        TabloAdı = "ProgramDisi"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ay")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kod")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tip")

        ' ProgramDisi day columns are padded to two digits, so i = 5 adds "05" while i = 12 adds
        ' "12". Code that reads this table must use the padded names, unlike for tatiller and
        ' sevkraporizin.
        For i As Integer = 1 To 31
            If Len(CStr(i)) = 1 Then
                Call KolonKontrolEt_Ekle(conn, TabloAdı, "0" & i)
            Else
                Call KolonKontrolEt_Ekle(conn, TabloAdı, CStr(i))
            End If
        Next
        KolonKontrolEt_Ekle(conn, TabloAdı, "Açıklama")

        TabloAdı = "Nöbetler"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "adsoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetgünü")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nyeri")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ndurum")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nkodu")

        ' nöbetaçıklama was handled earlier in this routine, so this second pass finds the table
        ' and v1 present and changes nothing.
        TabloAdı = "nöbetaçıklama"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "v1")

        TabloAdı = "NöbetYerleri"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yeradı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PAZARTESİ")
        KolonKontrolEt_Ekle(conn, TabloAdı, "SALI")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ÇARŞAMBA")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PERŞEMBE")
        KolonKontrolEt_Ekle(conn, TabloAdı, "CUMA")
        KolonKontrolEt_Ekle(conn, TabloAdı, "CUMARTESİ")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PAZAR")

        TabloAdı = "NöbetYerleriMüdYrd"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetci")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PAZARTESİ")
        KolonKontrolEt_Ekle(conn, TabloAdı, "SALI")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ÇARŞAMBA")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PERŞEMBE")
        KolonKontrolEt_Ekle(conn, TabloAdı, "CUMA")
        KolonKontrolEt_Ekle(conn, TabloAdı, "CUMARTESİ")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PAZAR")

        TabloAdı = "NöbetYeritarih"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tarih")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gün")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yerkodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yeradı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetci")

        TabloAdı = "zz_katsayilar"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "göstergegündüz")
        KolonKontrolEt_Ekle(conn, TabloAdı, "göstergegece")
        KolonKontrolEt_Ekle(conn, TabloAdı, "maaskatsayi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgk2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgk5")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgk75")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgk9")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgk11")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgki1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgki2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "damgavergiorani")
        KolonKontrolEt_Ekle(conn, TabloAdı, "bürütasüc")
        KolonKontrolEt_Ekle(conn, TabloAdı, "netasüc")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yevmiye")

        TabloAdı = "zz_vergidilimleri"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gelirvergiorani")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gelirvergialtsinir")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gelirvergiüstsinir")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gelirvergimaxvergi")

        TabloAdı = "zz_istisna"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayist")
        KolonKontrolEt_Ekle(conn, TabloAdı, "gvist")
        KolonKontrolEt_Ekle(conn, TabloAdı, "dvist")

        TabloAdı = "zz_edücreti"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ekdersadi")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tutar")

        ' zz_kümülatif gets the columns "1" to "12" and TOPLAM, listed one by one rather than
        ' through a loop.
        TabloAdı = "zz_kümülatif"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "yıl")
        KolonKontrolEt_Ekle(conn, TabloAdı, "tcno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "adsoyad")
        KolonKontrolEt_Ekle(conn, TabloAdı, "1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "3")
        KolonKontrolEt_Ekle(conn, TabloAdı, "4")
        KolonKontrolEt_Ekle(conn, TabloAdı, "5")
        KolonKontrolEt_Ekle(conn, TabloAdı, "6")
        KolonKontrolEt_Ekle(conn, TabloAdı, "7")
        KolonKontrolEt_Ekle(conn, TabloAdı, "8")
        KolonKontrolEt_Ekle(conn, TabloAdı, "9")
        KolonKontrolEt_Ekle(conn, TabloAdı, "10")
        KolonKontrolEt_Ekle(conn, TabloAdı, "11")
        KolonKontrolEt_Ekle(conn, TabloAdı, "12")
        KolonKontrolEt_Ekle(conn, TabloAdı, "TOPLAM")


        TabloAdı = "zz_nakit_veriler"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "muhbirimkodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "muhbirimadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "krmbirimkodu")
        KolonKontrolEt_Ekle(conn, TabloAdı, "kurumadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "birimadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "bütceyılı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "vergino")
        KolonKontrolEt_Ekle(conn, TabloAdı, "şubeadı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "hesapno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "sgkno")
        KolonKontrolEt_Ekle(conn, TabloAdı, "vergidairesi")

        TabloAdı = "zz_nakit_kodlar"
        If Not TabloKontrol(conn, TabloAdı) Then conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ayrıntı")
        KolonKontrolEt_Ekle(conn, TabloAdı, "hesap")
        KolonKontrolEt_Ekle(conn, TabloAdı, "K1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "K2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "K3")
        KolonKontrolEt_Ekle(conn, TabloAdı, "K4")
        KolonKontrolEt_Ekle(conn, TabloAdı, "K5")
        KolonKontrolEt_Ekle(conn, TabloAdı, "F1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "F2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "F3")
        KolonKontrolEt_Ekle(conn, TabloAdı, "F4")
        KolonKontrolEt_Ekle(conn, TabloAdı, "FNKOD")
        KolonKontrolEt_Ekle(conn, TabloAdı, "E1")
        KolonKontrolEt_Ekle(conn, TabloAdı, "E2")
        KolonKontrolEt_Ekle(conn, TabloAdı, "E3")
        KolonKontrolEt_Ekle(conn, TabloAdı, "E4")


    End Sub
    '
    Public Sub KolonKontrolEt_Ekle(ByRef Baglantiadi As Connection, ByRef TabloAdi As String, ByRef KolonAdi As String)

        ' Adds KolonAdi to TabloAdi as a Text column when the table's field list lacks it. It
        ' opens select * on the table only to compare the Fields names, and closes rs2 before
        ' running the ALTER TABLE. The table must already exist, otherwise the Open fails, which
        ' is why TablolarınKontrolü creates the table before checking its columns.
        Dim bulundu As Boolean = False
        Dim alterQuery As String = ""
        Dim SQLQuery As String = ""
        SQLQuery = "select * from " & TabloAdi
        rs2 = New Recordset
        rs2.Open(SQLQuery, Baglantiadi, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        For i As Integer = 0 To rs2.Fields.Count - 1
            If rs2.Fields(i).Name = KolonAdi Then
                bulundu = True
                Exit For
            End If
        Next
        rs2.Close()
        rs2 = Nothing
        ' Both names are placed into the ALTER statement as given, so a column name must be one
        ' Jet accepts without brackets.
        If bulundu = False Then
            alterQuery = "alter table " & TabloAdi & " add " & KolonAdi & " Text"
            Baglantiadi.Execute(alterQuery)
        End If
    End Sub
    '
    Public Function TabloKontrol(Baglantiadi As Connection, ByRef Ad As String) As Boolean
        ' Returns True when the provider's table schema rowset lists a TABLE_NAME equal to Ad, and
        ' False when the walk reaches the end without a match. The adSchemaTables rowset also
        ' lists system tables and views, so one of those with the same name also counts as
        ' present.
        TabloKontrol = False
        Dim TablKontRS As Recordset = Baglantiadi.OpenSchema(SchemaEnum.adSchemaTables)

        Do While Not TablKontRS.EOF
            If TablKontRS.Fields("TABLE_NAME").Value = Ad Then
                TabloKontrol = True
                Exit Do
            End If
            TablKontRS.MoveNext()
        Loop
        TablKontRS.Close()
        TablKontRS = Nothing
    End Function

    ''' <summary>
    ''' Returns the three-letter weekday name used for the day columns of ProgramBilgileri,
    ''' Kurumdisi and ayicidegisiklik. Weekday with FirstDayOfWeek.Monday numbers Monday as 1
    ''' through Sunday as 7, so a Sunday gives 7 and "Paz". CDate parses Tarihx in the current
    ''' culture and throws on text it cannot read as a date.
    ''' </summary>
    Public Function GünAdıAl(Tarihx As String)
        Dim Gsayi As Integer
        Gsayi = Weekday(CDate(Tarihx), FirstDayOfWeek.Monday)
        Dim gAdı As String = ""
        Select Case Gsayi
            Case 1 : gAdı = "Pzt"
            Case 2 : gAdı = "Sal"
            Case 3 : gAdı = "Çrş"
            Case 4 : gAdı = "Prş"
            Case 5 : gAdı = "Cum"
            Case 6 : gAdı = "Cmt"
            Case 7 : gAdı = "Paz"
        End Select
        Return gAdı
    End Function
    ''' <summary>
    ''' Uses the same Monday-first numbering as GünAdıAl, but returns the full upper-case name that
    ''' matches the day columns of NöbetYerleri and NöbetYerleriMüdYrd; for example, a Wednesday
    ''' gives 3 and "ÇARŞAMBA".
    ''' </summary>
    Public Function GünAdıAlUzun(Tarihx As String)
        Dim Gsayi As Integer
        Gsayi = Weekday(CDate(Tarihx), FirstDayOfWeek.Monday)
        Dim gAdı As String = ""
        Select Case Gsayi
            Case 1 : gAdı = "PAZARTESİ"
            Case 2 : gAdı = "SALI"
            Case 3 : gAdı = "ÇARŞAMBA"
            Case 4 : gAdı = "PERŞEMBE"
            Case 5 : gAdı = "CUMA"
            Case 6 : gAdı = "CUMARTESİ"
            Case 7 : gAdı = "PAZAR"
        End Select
        Return gAdı
    End Function

End Module
