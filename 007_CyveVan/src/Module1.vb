' Holds the program's shared state as public fields of a module, so any code in the project reads
' and writes one copy of each by its bare name instead of passing values around. Nothing here runs
' logic. Apart from the few fields with initializers, every field starts at its type's default:
' False for Boolean, 0 for numbers, Nothing for String and Nothing for the untyped fields, which
' are Object. The values last for the whole run and change only when some code assigns them, so a
' flag or count left set by one step is still set for the next. The arrays are fixed-size, and
' nothing here ties a count field to an array's bound, so writers must keep indices within each
' declared upper bound.
Partial Module Module1
    Public 壁100誤差通知Chk As Boolean
    Public 基礎形式Chk As Boolean
    ''' <summary>
    ''' These Integer fields start at 0. If one is used as a divisor before it is set, the /
    ''' operator gives Double Infinity (100 / 0), while the \ operator throws DivideByZeroException.
    ''' </summary>
    Public HyojiKakudairitu As Integer
    Public HyojiGamenW As Integer
    Public HyojiGamenH As Integer
    Public KOJIFOLDACount As Integer
    Public SitumeiHyoHaba As Integer
    Public SiyoYomikomiChk As Boolean
    Public HekisenNO As Integer
    Public TextSentakuChk As Boolean
    Public Kijunten As Integer 'Kijunten 0=基準点なし  1=基準点有り
    Public PointStyle As Integer
    Public WorkStyle As Integer
    Public WorkSentakuSyile As Integer
    Public SankakuChk As Integer
    Public KankyoChk As Boolean
    ''' <summary>
    ''' Point is a structure, so ptStart and ptEnd start at (0, 0) rather than Nothing, and each
    ''' holds its own X and Y.
    ''' </summary>
    Public ptStart As Point
    Public ptEnd As Point
    Public SentakuZumiChk As Boolean
    Public JusokuChk As Boolean
    Public TutiKABEBairituChk As Boolean
    Public TutinuriKABEChk As Boolean
    Public Tekkin9Chk As Boolean
    Public OmomiChk As Boolean
    Public PTypeChk As Integer
    Public WsKtnoJc As Integer
    Public XsKtnoGc As Integer
    Public KeisanKekkaFormChk As Boolean
    Public YomikomiFormChk As Boolean
    Public KankyoFormChk As Boolean
    Public DriveFormChk As Boolean
    Public VersionFormChk As Boolean
    Public UserFormChk As Boolean
    Public InsatuFormChk As Boolean
    Public SekeiFormChk As Boolean
    Public OffsetFormChk As Boolean
    Public HeikoHukusyaChk As Boolean
    ''' <summary>
    ''' No As clause, so this and every other untyped field is Object. It starts as Nothing, accepts
    ''' any value, and each comparison or arithmetic step on it is resolved at run time, which needs
    ''' Option Strict Off.
    ''' </summary>
    Public HiutiChk
    Public HiutiNO
    Public HiutiSyurui
    Public Oset
    Public CopyMoveChk As Integer
    Public DanperNo
    Public Yhaba
    Public Ytaka
    Public Ykiten
    Public Ybunkatu
    Public DanperName
    Public DanperBairitu
    Public DanperBairitu1
    Public DanperUMUchk As Boolean
    Public SetugoKekkaFormChk As Boolean
    Public SetugoKekkaKeisanCHK As Boolean
    Public SetugoTenX
    Public SetugoTenY
    Public KanaKanriCHK As Boolean
    Public DfKanaKanriCHK As Boolean
    Public KekkaFormChk
    Public KanaNyurokuChk1 As Boolean
    Public KanaNyurokuChk2 As Boolean
    Public NSUJIKAICHK As Boolean
    Public TantyuKeisanCHK As Boolean
    Public KabeNyoryokuNO
    Public JidoHozonChk As Boolean
    Public JidoHozonTime
    Public HozonTime
    Public KyoyoHensinRitu
    Public KyoyoHensinChk As Boolean
    Public TyokuYukaMensekiChk As Boolean
    Public TyokuKaberituMensekiChk As Boolean
    Public KoyaTakasa
    Public TaiyoPanel
    ''' <summary>
    ''' Single keeps about seven significant digits, so a ratio such as 0.1 is held as roughly
    ''' 0.100000001, and exact equality tests against decimal constants can fail.
    ''' </summary>
    Public TaiyoPanelRitu1 As Single
    Public TaiyoPanelRitu2 As Single
    Public Kaisu As Integer
    Public YaneYukaJuryoChk As Boolean
    Public JibanSyurui
    Public WJibanSyurui
    Public JibanBairitu
    Public WJibanBairitu
    Public YaneSyurui
    Public WYaneSyurui
    Public WKaidate
    Public HuatuRyoku
    Public MensekiCHK
    Public JusokuCount As Integer
    Public JusokuKobetuCount As Integer
    Public TakakuCount As Integer
    Public KabeSenCount1X
    Public KabeSenCount2X
    Public KabeSenCount1Y
    Public KabeSenCount2Y
    Public TairyokuKabekaisu
    Public YukaBaiHojoCount1
    Public YukaBaiHojoCount2
    Public FileChk
    ''' <summary>
    ''' These Strings start as Nothing, not empty. Concatenating with &amp; treats Nothing as empty
    ''' text, but calling an instance member such as Length on an unset one throws
    ''' NullReferenceException.
    ''' </summary>
    Public DATADRIVE As String
    Public WallstatDRIVE As String
    Public DXFDRIVE As String
    Public K2DATADRIVE As String
    Public FileName As String
    Public YomiFileName As String
    Public FileDXFName As String
    Public Pinsatu As String
    Public Pinsatu2 As String
    Public PrintSentakuChk As Boolean
    Public PLeft
    Public PTop
    Public PrinetSetteiChk As Boolean
    Public InsatuFont As String
    Public GRIDinsatuCHK As Boolean
    Public E_drive As String
    Public PASSWORD1 As String
    Public VERSION As String
    Public VERSIONSUB As String
    Public Siyoban As String
    Public HozonCHK As Boolean
    ''' <summary>
    ''' Six separate Boolean flags whose names differ by a single letter. A one-letter slip when
    ''' referencing one still compiles and silently reads or sets a different flag.
    ''' </summary>
    Public stuvwxy As Boolean
    Public stuuwxy As Boolean
    Public stuvvxy As Boolean
    Public stuvxxy As Boolean
    Public sttvwxy As Boolean
    Public stuwwxy As Boolean
    Public DXF_IdoChk As Boolean
    Public DXF_HyojiChk As Boolean
    Public DXF_YomikomiChk As Boolean
    Public DXF_GentenIchi
    Public DxfDataXcount
    Public DxfDataYcount
    Public DxfData1count
    Public DxfData2count
    Public DxfData3count
    Public DxfHasiraHaba
    Public DxfSankakuTeihen
    Public DxfSankakuTakasa
    Public DxfCADType
    Public DxfMojiSu
    Public SaisyoChk As Boolean
    Public Saisyo1Chk As Boolean
    Public SaisyoScaleChk As Boolean
    Public bDown As Boolean
    Public TansenSakujoChk As Boolean
    Public EriaSerchChk As Boolean
    Public DrawstyleChk As Boolean
    Public ShiftDownChk As Boolean
    Public FromLoadChk As Boolean
    Public IdoHukusyaChk As Boolean
    Public Sankaku
    Public bbChk
    Public LLL As Integer
    Public MMM As Integer
    Public SaTpmA As Integer
    Public L1
    Public L2
    Public L3
    Public L4
    Public LCount
    Public SumiKakuChk As Boolean
    Public XTori
    Public YTori
    Public HariXWidth2
    Public HariYWidth2
    Public GtcMeW As Integer
    Public JikuNameHen As String
    Public SanteiKai As Integer
    Public KabeBaiHyoji As Integer
    Public HiutiBangoIN
    Public HiutiBangoOUT
    Public HiutiMenseki
    Public HiutiYukaBairitu
    Public YukaNagasa
    Public KaiHyoji As Integer
    Public FocusCHK As Boolean
    Public DFSinCount As Integer
    Public TorisinHenNO As Integer
    ''' <summary>
    ''' Bounds 4 and 6 give 5 rows by 7 columns, 35 Object slots.
    ''' </summary>
    Public hekisenZahyo(4, 6)
    Public RaTpmA As Integer
    Public MensekiCount As Integer
    Public KobetuMensekiCount As Integer
    Public KabetyoCount As Integer
    ''' <summary>
    ''' Both tables have 101 rows (0..100) by 10 columns (0..9), and a row index of 101 throws
    ''' IndexOutOfRangeException. The Integer count fields just above are separate values and are
    ''' not checked against these bounds.
    ''' </summary>
    Public MensekiData(100, 9)
    Public KabetyoData(100, 9)
    Public SubPaneiHyoji As Boolean
    Public HAYAIMONOGATI As Boolean
    Public KanriPCname As String
    Public Hostname As String
    Public KidoTime As String
    Public KIdoDate As String
    Public YomikomiFileName As String
    Public KeisanNo1 As Integer
    Public KeisanNo2 As Integer
    ''' <summary>
    ''' 101 Single values, indices 0 through 100, all 0 until filled.
    ''' </summary>
    Public ChitairyokuKankyo(100) As Single
    ''' <summary>
    ''' The explicit = False matches the Boolean default. Such initializers run once, before the
    ''' module's fields are first used.
    ''' </summary>
    Public UtiwakeYukaSiyoChk As Boolean = False
    Public KaberituSiyoChk As Boolean = False
    Public TyokkaZahyo(5) As Single
    Public JGHyojiChk As Boolean = False
    ''' <summary>
    ''' Unlike most String fields here, this starts as an empty string instead of Nothing, so its
    ''' instance members work before any assignment.
    ''' </summary>
    Public ToriSinHen As String = ""
    Public HozonHenkoChk As Boolean
    Public HozonHenkoChk2 As Boolean
    Public KaikokabeKeisanChk As Boolean
    ''' <summary>
    ''' These eighteen Booleans follow a pattern of prefix, 1 or 2, and X, Y or N. They are separate
    ''' fields, not an array, so code cannot loop over them by index and must name each one.
    ''' </summary>
    Public JunTairyokukabe1XChk As Boolean
    Public JunTairyokukabe2XChk As Boolean
    Public JunTairyokukabe1YChk As Boolean
    Public JunTairyokukabe2YChk As Boolean
    Public JunTairyokukabe1NChk As Boolean
    Public JunTairyokukabe2NChk As Boolean
    Public KosiTarekabe1XChk As Boolean
    Public KosiTarekabe2XChk As Boolean
    Public KosiTarekabe1YChk As Boolean
    Public KosiTarekabe2YChk As Boolean
    Public KosiTarekabe1NChk As Boolean
    Public KosiTarekabe2NChk As Boolean
    Public KoTaRen1XChk As Boolean
    Public KoTaRen2XChk As Boolean
    Public KoTaRen1YChk As Boolean
    Public KoTaRen2YChk As Boolean
    Public KoTaRen1NChk As Boolean
    Public KoTaRen2NChk As Boolean
    Public Jun2TairyokuChk As Boolean

    Public RG1REED As String
    Public RG2REED As String
    Public RG3REED As String
    Public KihonFolder As String
    ''' <summary>
    ''' Three Boolean flags each, indices 0 to 2, all False at start.
    ''' </summary>
    Public Bairitu50upChk(2) As Boolean
    Public Jusoku50upChk(2) As Boolean
    Public TaikenbanChk As Boolean
    Public KataSujiHonsu(3)
    Public ZoGenChi(2)
    ''' <summary>
    ''' 2 rows by 7 columns, 14 Object slots.
    ''' </summary>
    Public SetugoKekkaGamen(1, 6)
    Public SankozuGamen(1)
    Public SankozuGamen2(2)
    ''' <summary>
    ''' Double, 0 until assigned. Dividing by it then gives Infinity, or NaN for 0 / 0, instead of
    ''' throwing, and multiplying by it turns every result into 0.
    ''' </summary>
    Public scaleFactor As Double
    Public NanameMojiHyojiChk As Boolean
    Public YkabeMojiHyojiChk As Boolean
    Public TokusyuKabeNkeisanChk As Boolean
    Public TokusyuKabeHkeisanChk As Boolean
    Public TokusyuKabeJkeisanChk As Boolean
    Public Nchi50upChk As Boolean
    Public SetugoDXFChk
    Public SetugoHeimenChk
    Public FugoPrn1Chk
    Public FugoPrn2Chk
    Public NyuryokuKanamonoChk
    Public TaisinTaihuKeisanChk As Boolean
    Public ZokuseiHensyuChk
    Public SuiheiyukaNo As Integer
    Public SuiheiyukaNo2 As Single
    Public GetTempChk As Boolean
    Public MsgHelpChk
    Public TatamiMai
    Public YukamensekiKoryoChk As Boolean
    Public FormNameChk As Boolean
    Public YukaBairituChk As Boolean
    Public KabeSiyoHyoji
    Public SaihyijiTyuoChk As Boolean
    Public KabeHotomeChk As Boolean
    Public KabeIroChk As Boolean
    Public BalPriChk As Boolean
    ''' <summary>
    ''' Date is a value type, so this starts at Date.MinValue rather than Nothing.
    ''' </summary>
    Public Datechk As Date
    Public TSdataChk1
    Public TSdataChk2
    Public KabeNyuryokujiSiyouChk As Boolean
    Public KaitenChk As Boolean
    Public HooiKaiten
    Public SutiNyurokuDataCount As Integer
    Public Renkabe As Boolean
    Public DFRenkabe As Boolean
    Public SumSyahen
    Public HaspDojiSyuryoChk As Boolean
    Public HaspChkHoho
    Public USBumuChk As Boolean
    Public USBID
    Public KabeSiyoCount
    Public L1HasiraCHK As Boolean
    Public HMKaiko
    Public JisinTiikiChk
    Public TaisinBaratukiChk
    Public SeinoTaisinBaratukiChk
    Public DefJisinTiikiChk
    Public DefTaisinBaratukiChk
    Public DefSeinoTaisinBaratukiChk
    Public JisinTiikiKeisu
    Public TaisinSeinoBaratuki
    Public DefJisinTiikiKeisu
    Public DefTaisinSeinoBaratuki
    Public WJisinTiikiKeisu
    Public WTaisinSeinoBaratuki
    Public NiigataHekiryoChk
    Public Koya3kaiChk
    Public KaberyoSaiKeisanChk As Boolean
    Public JibanSyubetuKeisuChk
    Public WJibanSyubetuKeisuChk
    Public SetugoKekkaHyoji
    Public YomiChk
    Public SaisyoYomiChk As Boolean
    Public SaisinSekisetu
    Public TaiSinTokyu
    Public WTaiSinTokyu
    Public TiikiKeisu
    Public WTiikiKeisu
    Public TasetuTiku
    Public WTasetuTiku
    Public SekisetuHukasa
    Public WSekisetuHukasa
    Public TaiHuTokyu
    Public WTaiHuTokyu
    Public KijunHusoku
    Public WKijunHusoku
    Public TaiHuKabeRyo
    Public TaiHuatuKeisu1
    Public TaiHuatuKeisu2
    Public YaneKobai
    Public Seino_YaneSyurui
    Public Seino_WYaneSyurui
    Public Seino_Rf
    Public Seino_K1
    Public Seino_K2
    Public RaTpmB As String = "NDk1NjUxNTY1MzU3NDg1MQ=="
    Public RbcKbPw As String = "7553806743"
    Public RbdKbPw As String = "ODM4NTM1"
    Public KabeRyoSanteiCHK As Boolean
    Public JUNKabeRyoSanteiCHK As Boolean
    Public YukaMensekiSanteiCHK As Boolean
    Public HyoList1Count
    Public HyoList2Count
    Public Sankozu
    Public SankoFormChk As Boolean
    Public GaiyoSetteiCHK As Boolean
    Public JUNKabeSetteiCHK As Boolean
    Public KabeColor
    Public KabeBairitu2
    Public KabeSiyoNo
    Public KanaHyojiCHK
    Public SankakuDataCount As Integer
    Public SankakuDataWX As Single
    Public SankakuDataWY As Single
    ''' <summary>
    ''' GRID is Single and GridBunkatu is Integer, so GRID / GridBunkatu yields a Single. If
    ''' GridBunkatu is still 0, that division gives Infinity rather than an exception.
    ''' </summary>
    Public GRID As Single
    Public GRIDONCHK As Boolean
    Public GRIDColorUpCHK As Boolean
    Public GridColor
    Public GridBunkatu As Integer
    ''' <summary>
    ''' An Integer rounds any fractional value assigned to it, using round-half-to-even: 2.5 becomes
    ''' 2 and 3.5 becomes 4. SakuzuGosa and NanameGosa are Single and keep the fraction.
    ''' </summary>
    Public Gosa As Integer
    Public SakuzuGosa As Single
    Public Miman900Chk As Boolean
    Public NanameGosa As Single
    ''' <summary>
    ''' Nine flags laid out as direction X, Y or N times 1 to 3, held as individual fields rather
    ''' than a 3-by-3 array.
    ''' </summary>
    Public Sujikai900MimanChkX1 As Boolean
    Public Sujikai900MimanChkX2 As Boolean
    Public Sujikai900MimanChkX3 As Boolean
    Public Sujikai900MimanChkY1 As Boolean
    Public Sujikai900MimanChkY2 As Boolean
    Public Sujikai900MimanChkY3 As Boolean
    Public Sujikai900MimanChkN1 As Boolean
    Public Sujikai900MimanChkN2 As Boolean
    Public Sujikai900MimanChkN3 As Boolean
    Public IdoKakuninCHK As Boolean
    Public DATEinsatuCHK
    Public DATEinsatu
    Public HyojiZahyo
    Public WorkYukaLineCount As Integer
    Public WorkLineCount As Integer
    Public LineCount As Integer
    Public YukaGoseiCount As Integer
    Public SentakuYukaGoseiCount As Integer
    Public YukaKukakuCount As Integer
    Public SentakuYukaKukakuCount As Integer
    Public YukaKukakuHoko As Integer
    Public Kaku4Count As Integer
    Public SentakuKaku4Count As Integer
    Public Kaku3Count As Integer
    Public SentakuKaku3Count As Integer
    Public TakakuYukaCount As Integer
    Public SentakuTakakuYukaCount As Integer
    Public wxx1
    Public wxx2
    Public wxx3
    Public wyy1
    Public wyy2
    Public wyy3
    Public WWorkLine As Integer
    Public SinWorkLine As Integer
    Public WWxx1
    Public WWxx2
    Public WWxx3
    Public WWyy1
    Public WWyy2
    Public WWyy3
    Public Situmei As String
    Public Situmei1 As String
    Public Situmei2 As String
    Public SitumeiHyoji
    Public SitumeiHyoji1
    Public YukaZokuSei
    Public HiutiMensekiChk As Integer
    Public NanameKabeUMU As Boolean
    Public YukaJuhukuUMU As Boolean
    Public JuhukuUMUChk As Boolean
    Public SumiKadoCount
    ''' <summary>
    ''' Zoom is an Integer, while ZoomBaiRitu, HyojunBairitu and BaiRitu are untyped Object.
    ''' Expressions mixing them are late-bound, and their result type depends on the values assigned
    ''' at run time.
    ''' </summary>
    Public Zoom As Integer
    Public ZoomBaiRitu
    Public HyojunBairitu
    Public BaiRitu
    Public ScaleHyoji
    Public SujikaiSyurui
    Public SujikaiSyurui2
    Public SujikaiSyurui3
    Public GenTenSousaCHK As Boolean
    Public GenTenSousaX
    Public GenTenSousaY
    Public GenTenIDO_AllCHK As Boolean
    Public SinCount As Integer
    Public XSinCount As Integer
    Public YSinCount As Integer
    Public XJikumei As Integer
    Public YJikumei As Integer
    Public JikumeiHoko As Integer
    Public JikumeiSuji As Integer
    Public NanameSinCount As Integer
    Public SinGenten As Integer
    Public GaisyuSinChk As Boolean
    Public JikuHyoji As Integer
    Public HelpFormChk As Boolean
    Public ZokuseiHensyuFormChk As Boolean
    Public ZokuseiHensyu1FormChk As Boolean
    Public FromZokuseiHensyu1 As Integer
    Public GentenIDOX
    Public GentenIDOY
    Public GentenIDOChk As Boolean
    ''' <summary>
    ''' Explicit 0 initializers, the same as the Double default.
    ''' </summary>
    Public GentenX As Double = 0
    Public GentenY As Double = 0
    ''' <summary>
    ''' 19 rows by 2 columns, 38 Object slots.
    ''' </summary>
    Public KoFormSettei(18, 1)
    Public HDhyojiChk(5)
    ''' <summary>
    ''' 20 by 20, 400 Object slots.
    ''' </summary>
    Public KabeYoso(19, 19)
    Public SutiNyurokuData(22)
    Public SutiNyurokuZahyo(3, 1)
    Public RenkabeDATAChk(10)
    Public JunkabeDATAChk(10)
    ''' <summary>
    ''' KabeSiyoDB has 51 rows by 3 columns and KabeSiyoDBichi has 51 rows by 4 columns, so both
    ''' share the row range 0..50.
    ''' </summary>
    Public KabeSiyoDB(50, 2)
    Public KabeSiyoDBichi(50, 3)
    ''' <summary>
    ''' A 3-by-3 String array whose nine entries start as Nothing, not as empty strings.
    ''' </summary>
    Public KabeSiyoList(2, 2) As String
    Public JusokuKabeHantei(3, 1)
    ''' <summary>
    ''' Four slots, 0..3, like most of the single-index arrays that follow.
    ''' </summary>
    Public TaiSinKabeRyo(3)
    Public Seino_YukaSyuturyokuData1(20, 5)
    Public Seino_YukaSyuturyokuData2(20, 5)
    Public Seino_YukaMaisu(3)
    Public Seino_JUNYukaMenseki(3)
    Public Seino_SumYukaMenseki(3)
    Public Seino_JisinjiKabeRyo(3)
    Public Seino_TanJisinKaberyo(3)
    Public Seino_CE(3)
    Public Seino_CW(3)
    Public Seino_HuatujiKabeRyoX(3)
    Public Seino_HuatujiKabeRyoY(3)
    Public Seino_JUNKabeRyoX(3)
    Public Seino_JUNKabeRyoY(3)
    Public Seino_SumKabeRyoX(3)
    Public Seino_SumKabeRyoY(3)
    Public Seino_HituyoKabeRyoX(3)
    Public Seino_HituyoKabeRyoY(3)
    Public Seino_KabeMaisuDataX(3)
    Public Seino_KabeMaisuDataY(3)
    ''' <summary>
    ''' These tables have 9 columns (0..8), while the KabeSyuturyokuData tables further down have 16
    ''' (0..15). A column index above 8 that is valid there throws here.
    ''' </summary>
    Public Seino_KabeSyuturyokuData1X(100, 8)
    Public Seino_KabeSyuturyokuData1Y(100, 8)
    Public Seino_KabeSyuturyokuData2X(100, 8)
    Public Seino_KabeSyuturyokuData2Y(100, 8)
    Public Seino_GosinX(3)
    Public Seino_GosinY(3)
    Public Seino_SumKabeNejiriX(3)
    Public Seino_SumKabeNejiriY(3)
    Public Seino_DanryokuHankeiX(3) As Single
    Public Seino_DanryokuHankeiY(3) As Single
    Public Seino_SumKabeKryoriX(3)
    Public Seino_SumKabeKryoriY(3)
    Public Seino_HensinKyoriX(3)
    Public Seino_HensinKyoriY(3)
    Public Seino_HensinRituX(3)
    Public Seino_HensinRituY(3)
    Public Seino_KyoyoHensinKyoriX(3)
    Public Seino_KyoyoHensinKyoriY(3)
    ''' <summary>
    ''' KaiTakasa and UtinoriTakasa have 3 slots each (0..2), and JUNTAITakasa has 7 (0..6).
    ''' </summary>
    Public KaiTakasa(2)
    Public UtinoriTakasa(2)
    Public JUNTAITakasa(6)
    Public MenZaiSeino(5, 1)
    Public KabeColorNO(45)
    Public SujikaiZusi(10)
    ''' <summary>
    ''' Eleven Strings each, 0..10, all Nothing until assigned.
    ''' </summary>
    Public Kanamono(10) As String
    Public Kanamono1(10) As String
    Public SankakuData(100, 2)
    ''' <summary>
    ''' 1001 rows by 16 columns, 16,016 Object slots, allocated when the module's fields are first
    ''' initialized.
    ''' </summary>
    Public CadData(1000, 15)
    Public KyokaiData(4, 4)
    Public HiutiSiyoBango(20)
    Public YukaSiyoBango(26)
    Public TokuYukaSiyo(4, 1)
    Public TyokaHasiraRitu(2)
    Public TyokaKabeRituX(2)
    Public TyokaKabeRituY(2)
    ''' <summary>
    ''' A row bound of 101 gives 102 rows, one more than the 100-bound tables around it.
    ''' </summary>
    Public SumiKadoData(101, 10)
    Public SumiKadoKasyo0(3)
    Public SumiKadoKasyo1(3)
    ''' <summary>
    ''' 101 rows by 30 columns, 3030 slots.
    ''' </summary>
    Public SinData(100, 29)
    Public NanameSinData(20, 9)
    Public drawFlag As Boolean = False
    ''' <summary>
    ''' 101 Point values, each (0, 0) at start. Being structures, they never hold Nothing.
    ''' </summary>
    Public ptSakuzu(100) As Point
    Public MigiSentakuChk As Boolean = False
    Public OsetHiuti(1)
    Public DumperKasyo(1, 3)
    Public KanaITIRAN(3, 10)
    ''' <summary>
    ''' Each of these eleven tables is 53 by 53, giving 2809 Object slots with indices 0..52 in both
    ''' dimensions.
    ''' </summary>
    Public SetugoKekka1(52, 52)
    Public SetugoKekka2(52, 52)
    Public Hyo3Kekka1(52, 52)
    Public Hyo3Kekka2(52, 52)
    Public ToshiHasira(52, 52)
    Public SumiHashira1(52, 52)
    Public SumiHashira2(52, 52)
    Public KanaNyuroku1(52, 52)
    Public KanaNyuroku2(52, 52)
    Public NchiNyuroku1(52, 52)
    Public NchiNyuroku2(52, 52)
    Public YukaSyuturyokuData1(100, 9)
    Public YukaSyuturyokuData2(100, 9)
    Public YukaSyuturyokuData3(100, 9)
    Public YukaMaisu(3)
    Public JisinjiKabeRyo(3)
    Public HuatujiKabeRyoX(3)
    Public HuatujiKabeRyoY(3)
    Public KoyauraSakujoMenseki(3)
    ''' <summary>
    ''' Six tables of 101 rows by 16 columns each.
    ''' </summary>
    Public KabeSyuturyokuData1X(100, 15)
    Public KabeSyuturyokuData1Y(100, 15)
    Public KabeSyuturyokuData2X(100, 15)
    Public KabeSyuturyokuData2Y(100, 15)
    Public KabeSyuturyokuData3X(100, 15)
    Public KabeSyuturyokuData3Y(100, 15)
    Public KabeMaisuDataX(3)
    Public KabeMaisuDataY(3)
    Public SumKabeNejiriX(3)
    Public SumKabeNejiriY(3)
    ''' <summary>
    ''' These two hold Single values, while the neighbouring per-index arrays are Object. Anything
    ''' stored here is converted to Single and loses digits beyond about seven.
    ''' </summary>
    Public DanryokuHankeiX(3) As Single
    Public DanryokuHankeiY(3) As Single
    Public abcKbPw As String = "7553806745"
    Public SumKabeKryoriX(3)
    Public SumKabeKryoriY(3)
    Public HensinKyoriX(3)
    Public HensinKyoriY(3)
    Public HensinRituX(3)
    Public HensinRituY(3)
    Public KyoyoHensinKyoriX(3)
    Public KyoyoHensinKyoriY(3)
    Public SumYukaMensekiSub(3)
    Public JusinXSub(3)
    Public JusinYSub(3)
    Public SumNXSub(3)
    Public SumNYSub(3)
    Public SumYukaMensekiDSub(3)
    Public SumNXDSub(3)
    Public SumNYDSub(3)
    Public TyokuYukaMenseki(3)
    Public TyokuBalMenseki(3)
    Public TyokuKoyaMenseki(3)
    Public TyokuOHMenseki(3)
    Public TyokuPochMenseki(3)
    Public TyokuHukiMenseki(3)
    Public TyokuKoryoMenseki(3)
    Public TyokuKoryoHoseiMenseki(3)
    Public TyokuSinseiMenseki(3)
    ''' <summary>
    ''' 4 by 4, 16 slots.
    ''' </summary>
    Public MaxKaberituMenseki(3, 3)
    Public SumYukaMensekiB(3)
    Public SumHukiMenseki(3)
    Public SumBalMenseki(3)
    Public SumOHMenseki(3)
    Public abdKbPw As String = "ODA4MjM1"
    Public SumPochMenseki(3)
    Public SumKoyauraMenseki(3)
    Public SumKoyauraSakujoMenseki(3)
    Public SumKoryoMenseki(3)
    Public SumKoryoHoseiMenseki(3)
    Public SumSinseiMenseki(3)
    Public KoyauraMenseki(3)
    Public MaxKoyaTakasa(3)
    Public SumKabeRyoKyoriX(3)
    Public SumKabeRyoKyoriY(3)
    Public SumYukaMenseki(3)
    Public SumNX(3)
    Public SumNY(3)
    Public SumKabeRyoX(3)
    Public SumKabeRyoY(3)
    Public SumKabeRyo50upX(3)
    Public SumKabeRyo50upY(3)
    Public 重床面積(3)
    Public 重ＢＡＬ面積(3)
    Public 重小屋裏面積(3)
    Public 重太陽Ｐ面積(3)
    Public SumKabeRyoX1(3)
    Public SumKabeRyoY1(3)
    Public HituyoKabeRyoX(3)
    Public HituyoKabeRyoY(3)
    Public JusinX(3)
    Public JusinY(3)
    ''' <summary>
    ''' Nine slots (0..8), while YukaJuryo below has only two (0..1).
    ''' </summary>
    Public YaneYukaJuryo(8)
    Public YukaJuryo(1)
    Public GosinX(3)
    Public GosinY(3)
    ''' <summary>
    ''' 3 rows by 9 columns, 27 slots.
    ''' </summary>
    Public JisinBairitu(2, 8)
    Public KakuSunpo(2, 3)
    Public abeKbPw As String = "NzI3NDM1"
    Public JisinRyoku(3)
    Public SonotaJisinRyoku(2, 2)
    Public Komoku(11)
    Public MitukeMensekiX(3)
    Public MitukeMensekiY(3)
    Public KaniMitukeMensekiX(3)
    Public KaniMitukeMensekiY(3)
    ''' <summary>
    ''' 201 rows by 11 columns, 2211 slots. Its row range of 0..200 is wider than the 0..100 used by
    ''' most tables here.
    ''' </summary>
    Public JusokuData(200, 10)
    ''' <summary>
    ''' 21 Single values each, indices 0 to 20.
    ''' </summary>
    Public TakakuX(20) As Single
    Public TakakuY(20) As Single
    Public TakakuMenseki(3, 3)
    Public JusokuTakakuMenseki(3, 3)
    Public MaxTakakuMenseki(3, 3)
    Public JusikuKoyaMenseki(3, 3)
    Public JusikuKoyaMensekiTA1(3, 3)
    Public JusikuKoyaMensekiTA2(3, 3)
    Public JusikuBalMenseki(3, 3)
    Public JusikuKaiMenseki1(1, 3)
    Public JusikuKaiMenseki2(1, 3)
    ''' <summary>
    ''' Each array from here through JusokuKabeRitu is 4 by 2, 8 slots.
    ''' </summary>
    Public SumKabe1P4X(3, 1)
    Public SumKabe1P4Y(3, 1)
    Public HituyoKabe1P4X(3, 1)
    Public HituyoKabe1P4Y(3, 1)
    Public JusokuRituX(3, 1)
    Public JusokuRituY(3, 1)
    Public JusokuKabeRitu(3, 1)
    ''' <summary>
    ''' Twelve tables, one for each combination of 1, 2 or 3 with UX, DX, LY or RY, each 101 by 6,
    ''' 606 slots.
    ''' </summary>
    Public KabeJusokuData1UX(100, 5)
    Public KabeJusokuData1DX(100, 5)
    Public KabeJusokuData1LY(100, 5)
    Public KabeJusokuData1RY(100, 5)
    Public KabeJusokuData2UX(100, 5)
    Public KabeJusokuData2DX(100, 5)
    Public KabeJusokuData2LY(100, 5)
    Public KabeJusokuData2RY(100, 5)
    Public KabeJusokuData3UX(100, 5)
    Public KabeJusokuData3DX(100, 5)
    Public KabeJusokuData3LY(100, 5)
    Public KabeJusokuData3RY(100, 5)
    ''' <summary>
    ''' 54 rows by 27 columns, 1458 slots.
    ''' </summary>
    Public KenkokuSetugo1(53, 26)
    Public KenkokuSetugo2(53, 26)
    Public MaxWidthX1(3)
    Public MaxWidthX2(3)
    Public MaxWidthY1(3)
    Public MaxWidthY2(3)
    ''' <summary>
    ''' Each 51 by 12, 612 slots.
    ''' </summary>
    Public TairyokuKabeSen1X(50, 11)
    Public TairyokuKabeSen1Y(50, 11)
    Public TairyokuKabeSen2X(50, 11)
    Public TairyokuKabeSen2Y(50, 11)
    ''' <summary>
    ''' 21 by 34, 714 slots, while the YukaBairituHojo tables below are 21 by 31, 651 slots.
    ''' </summary>
    Public YukaBairituKeisan1X(20, 33)
    Public YukaBairituKeisan1Y(20, 33)
    Public YukaBairituKeisan2X(20, 33)
    Public YukaBairituKeisan2Y(20, 33)
    Public YukaBairituHojo1(20, 30)
    Public YukaBairituHojo2(20, 30)

    Public TaihiDRIVE As String = ""
    Public abfKbPw As String = "ODI3MjM1"

    Public Time_PASSWORD1(3) As String
    ''' <summary>
    ''' Five tables of 1001 rows by 10 columns, 10,010 slots each, with valid row indices 0..1000.
    ''' The untyped count fields DxfDataXcount through DxfData3count are separate and are not
    ''' checked against these bounds.
    ''' </summary>
    Public DxfDataX(1000, 9)
    Public DxfDataY(1000, 9)
    Public DxfData1(1000, 9)
    Public DxfData2(1000, 9)
    Public DxfData3(1000, 9)

    Public DxfWidthX(1)
    Public DxfHeightX(1)
    Public DxfWidthY(1)
    Public DxfHeightY(1)
    ''' <summary>
    ''' Seven Object slots, 0..6.
    ''' </summary>
    Public DxfLineHaba(6)
    Public abgKbPw As String = "ODM2OTczNzg3OTc1NTM0NQ=="
    Public abhKbPw As String = "U29mdHdhcmVcVG1vVXNlclxLNU5FVFxQcm9qZWN0"

    Public SaTpmB As String = "NDk1NTUwNTY1MzU3NDg1MQ=="
    Public GtcMeX As String = "NDk1MzUxNTI1MzQ4NTA1NQ=="

    ''' <summary>
    ''' The trailing As Boolean applies to both names, so SaisyoHyoji and SaisyoHyoji1 are each five
    ''' Booleans, indices 0..4.
    ''' </summary>
    Public SaisyoHyoji(4), SaisyoHyoji1(4) As Boolean
    ''' <summary>
    ''' No As clause, so these six are Object arrays of 8 slots each, 0..7.
    ''' </summary>
    Public XWidth1(7), XWidth2(7), XWidth3(7)
    Public YWidth1(7), YWidth2(7), YWidth3(7)
    ''' <summary>
    ''' 501 Strings, indices 0..500, all Nothing until assigned.
    ''' </summary>
    Public KankyoSettei(500) As String
    Public YukaBango(3)
    ''' <summary>
    ''' YukaGoseiBairitu is Single, while YukaBango and the other three-slot arrays around it are
    ''' Object.
    ''' </summary>
    Public YukaGoseiBairitu(3) As Single
    Public TairyokuSenUMU(2)
    Public HiutiUMU(2)
    Public YukaGoseiUMU(2)
    Public YukaKukakuUMU(2)
    ''' <summary>
    ''' 20 Strings, 0..19. KOJIFOLDACount is a separate Integer, and nothing here keeps it below 20.
    ''' </summary>
    Public KOJIFOLDA(19) As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, like ToriSinHen and TaihiDRIVE.
    ''' </summary>
    Public RirekiName As String = ""
    Public GyokanChk As Boolean = False

End Module
