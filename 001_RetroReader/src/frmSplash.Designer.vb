<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lbNumber1 As System.Windows.Forms.ListBox
    Public WithEvents lbNumber2 As System.Windows.Forms.ListBox
    Public WithEvents timerProceed As System.Windows.Forms.Timer
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblUserSplash As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lbNumber1 = New System.Windows.Forms.ListBox
		Me.lbNumber2 = New System.Windows.Forms.ListBox
		Me.timerProceed = New System.Windows.Forms.Timer(Me.components)
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblUserSplash = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lbNumber1
		'
		Me.lbNumber1.BackColor = System.Drawing.SystemColors.Window
		Me.lbNumber1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbNumber1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbNumber1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lbNumber1.ItemHeight = 14
		Me.lbNumber1.Items.AddRange(New Object() {"866801232", "606531202", "176592999", "992402482", "585739415", "127182471", "407241731", "547648668", "503423708", "348861038", "943011695", "962921786", "614855331", "667813241", "951413875", "966938877", "740133160", "104992449", "725838166", "410780262", "932266229", "582621562", "855865865", "956952047", "309986227", "525755512", "722582179", "693448615", "615560001", "388843762", "818888717", "672815132", "997602051", "307292807", "794815999", "876210045", "218887037", "674028670", "427835947", "902467584", "889162272", "241059410", "818174391", "882160258", "422960227", "746037614", "409123569", "816661357", "222411030", "963822901", "232354623", "142207455", "685054963", "883044421", "378230100", "218960905", "936654967", "707663357", "291116458", "745072340", "589009135", "983535420", "189696556", "895743179", "822763222", "249973356", "912282162", "687288117", "295223134", "116309440", "387126451", "766197633", "273167437", "663457977", "227736502", "623200488", "990659850", "570477807", "853185802", "632326221", "931861752", "166134798", "433426743", "714967656", "838844674", "205464351", "359603124", "128943395", "744402807", "871333897", "139362651", "182560324", "829865497", "101005399", "617169433", "873676109", "707909744", "237697851", "219616490", "453761696", "730372709", "507149779", "425738245", "616963815", "821064203", "519181740", "662323027", "214167475", "433579200", "394258821", "624225574", "892058467", "534110325", "215053141", "119679528", "357185864", "409260362", "603006350", "940609937", "265024518", "998854750", "819892132", "857945758", "834037566", "353754085", "694378697", "441932350", "184738922", "118666619", "973591291", "207443982", "203755784", "539960759", "299674689", "684296327", "932891130", "198477572", "511355698", "912558966", "583186221", "467343276", "470505654", "762867885", "273983097", "294781750", "913702929", "781737977", "896987080", "211927026", "528795421", "461875540", "205329275", "265635794", "356463062", "337490779", "927629065", "876299899", "316780316", "704610306", "207056617", "320658844", "460778677", "566389638", "865395379", "539612287", "647009170", "403425699", "392104578", "571032541", "443104851", "669069319", "858381724", "107577079", "152343308", "509737735", "156225109", "579501026", "265209162", "310227090", "562496304", "162469667", "235956561", "864024931", "427982664", "710370939", "184171688", "968622714", "491459822", "513127940", "121335256", "645828300", "518754196", "779511421", "302385008", "987078458", "666805481", "644952291", "902278220", "623751360", "372729158", "504354113", "117554199", "522479087", "167878985", "169905608", "592896783", "905460125", "116909503", "853893154", "772696840", "195771867", "281838536", "176513284", "877614772", "487683111", "511109685", "898685187", "106143009", "641966563", "453654837", "979863208", "361168515", "406211334", "697956657", "960849350", "301535284", "260135442", "536111092", "771605771", "418606841", "585898309", "452889871", "364067286", "237828743", "163413268", "339803004", "569953864", "245291078", "290660053", "634161281", "583583134", "439290964", "128997308", "983138775", "169682878", "906895053", "373475080", "932835340", "296203535", "825502026", "848147326", "842339110", "392130702", "389405095", "126384407", "322789001", "330297631", "261354506", "776185590", "501437211", "835197728", "349120032", "430491548", "210711717", "515797060", "607053482", "182496863", "502278780", "323346847", "262651193", "605962520", "386105442", "134195965", "868116533", "700528413", "894522023", "957603448", "576922404", "662025839", "371284627", "168550986", "345373737", "377790004", "785637640", "465555423", "459169995", "846972519", "771376228", "153481262", "884967672", "425853902", "590908837", "751353162", "946942794", "298156076", "124319696", "425168436", "128353416", "270354872", "683431315", "245709556", "898102128", "191992527", "750866985", "771356648", "962298548", "700990182", "944113278", "655899995", "140821826", "593960386", "204582548", "881352537", "268883144", "721519595", "311675429", "215762370", "823588216", "908600670", "721843338", "796025246", "175499784", "699765378", "832650971", "435697072", "665200126", "329516893", "671838808", "457806414", "404853546", "117612296", "911385607", "252666991", "604768884", "989375072", "406570911", "160690182", "524962007", "721007615", "260037541", "980197519", "751718318", "309903723", "910854101", "100233191", "399155247", "669961100", "348577475", "458376544", "835784757", "451893860", "652315330", "823554581", "636075842", "388545018", "354788613", "703854459", "657017028", "665198999", "531394052", "979335993", "339678871", "314894133", "314266657", "259844154", "535776460", "438735157", "731342220", "467821568", "259231913", "451205712", "670419812", "946121019", "862736880", "850480848", "268224287", "890817946", "539315044", "813739520", "924468779", "209022945", "748884618", "517477089", "140917205", "601694267", "269820845", "982817822", "985446763", "571450322", "275518500", "545827394", "181110429", "555382174", "635954391", "552825385", "720199465", "182866042", "944249856", "480697780", "403305912", "258375805", "868233263", "482209473", "403385090", "469295495", "727002513", "556316763", "554818105", "918731802", "492487537", "843479853", "267474341", "283326572", "816012799", "345975357", "565773963", "496069306", "679859793", "373208791", "952750420", "854109662", "673829543", "112027078", "999112939", "451569956", "196805107", "522031050", "357309031", "837357658", "283314073", "355887943", "800586986", "797977894", "355091059", "504643899", "387058377", "365345948", "597640216", "468036466", "448760557", "549599760", "961797726", "449807101", "205719161", "596912425", "390294301", "978013664", "605010604", "872304695", "769317686", "950342923", "284824585", "567457479", "305075156", "404423052", "763526582", "133524340", "625356018", "813136130", "153720355", "338944000", "606094110", "204930645", "601310443", "652252835", "322930300", "209133988", "649564671", "549897378", "727774989", "726264959", "428176641", "149046820", "850370609", "223346263", "767328238", "165405505", "624854123", "754217010", "736752128", "296025437", "341319525", "604845219", "809794259", "527118772", "322380340", "663640314", "852476358", "866870325", "824732124", "216765624", "137558436", "403250068", "365714967", "168450886", "283601284", "186825627", "574875986", "186304742", "319028973"})
		Me.lbNumber1.Location = New System.Drawing.Point(221, 191)
		Me.lbNumber1.Name = "lbNumber1"
		Me.lbNumber1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbNumber1.Size = New System.Drawing.Size(81, 18)
		Me.lbNumber1.TabIndex = 3
		Me.lbNumber1.TabStop = False
		Me.lbNumber1.Visible = False
		'
		'lbNumber2
		'
		Me.lbNumber2.BackColor = System.Drawing.SystemColors.Window
		Me.lbNumber2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbNumber2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbNumber2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lbNumber2.ItemHeight = 14
		Me.lbNumber2.Items.AddRange(New Object() {"972091454", "782848036", "871079999", "638628983", "957997411", "177595984", "354438692", "410745286", "900071352", "101105606", "659715491", "392497897", "287064498", "568373239", "898171383", "381353855", "232825726", "319102251", "406946259", "397143483", "284114068", "994265544", "619371420", "471122884", "853411215", "737668049", "860282069", "660036444", "476734012", "622509229", "666329818", "385179328", "496446961", "502945578", "531295186", "696459984", "969074720", "490653121", "176400095", "461462640", "398114603", "856389915", "645620375", "879509806", "191849082", "356558549", "325998264", "320724773", "346158283", "184768640", "192954903", "190094113", "752332490", "948399341", "280602842", "216530179", "929884642", "770161831", "877058535", "266933608", "884362834", "814661824", "344754844", "585255813", "390162819", "239962065", "365753537", "456561493", "298340505", "374144828", "612057787", "696091127", "469424456", "116874420", "840924674", "963323473", "631228393", "565959680", "515177685", "901038074", "561663693", "868916475", "448519212", "599377751", "496551889", "599530208", "175843054", "384911108", "862437170", "559418308", "948546916", "834695029", "434398883", "204592740", "854844909", "315337181", "118864029", "697022497", "965080052", "847058510", "661419767", "981196105", "902036768", "692755746", "579625910", "385684120", "936253386", "672063899", "620827430", "549701631", "706334644", "800418758", "344966953", "374670755", "864264184", "753119397", "332397264", "200783145", "445717054", "554390668", "116693800", "808562481", "765372210", "591445708", "842467159", "845426976", "537225013", "953548431", "948175591", "777251875", "219899731", "996076035", "173937505", "764931952", "286962038", "929581499", "194343966", "565944015", "622231513", "933856081", "976271194", "560909402", "140094143", "496991825", "961693066", "305156481", "230814820", "679444050", "175493615", "905283153", "330849844", "303093862", "858279532", "420719349", "918159419", "465310645", "224192661", "290289533", "432520157", "278014564", "543722504", "283775198", "520837575", "931739068", "551518720", "878477370", "707458597", "984693384", "579203623", "460779106", "489484053", "876825022", "713184684", "852707993", "757081180", "468882274", "977467030", "463498651", "938796120", "406476712", "841465944", "266155230", "871866422", "109145689", "752819365", "999013912", "197533541", "484414839", "295200389", "592305409", "681355339", "566860580", "171129769", "819717466", "658518582", "682172608", "809788411", "674957358", "504151445", "436216402", "299829882", "773314392", "228636008", "529095721", "647192901", "778222405", "897920757", "294215106", "757913845", "652822268", "878833085", "862342381", "445939248", "336524379", "409391790", "450671148", "165938299", "546571171", "994119578", "676883292", "971115344", "204599606", "524355560", "498211479", "196022385", "388203680", "323567754", "275501656", "864371579", "407496917", "717665582", "662275552", "621847742", "406674873", "430312377", "818793177", "693920844", "590577638", "703237873", "451115322", "668658512", "676252329", "641550713", "275166058", "704538530", "469515597", "884050947", "905795240", "363261336", "666516125", "298542529", "170841002", "367562526", "280297124", "102145820", "550192260", "984025353", "592358839", "106610089", "639851212", "630893224", "329221045", "588626009", "340995836", "110882204", "963985550", "785138159", "874042391", "768993514", "542898690", "313657528", "517707920", "175326031", "336913836", "817574006", "473072743", "632888787", "918253886", "636468893", "152642965", "810413473", "261973774", "501427394", "794412970", "200166934", "172522962", "455351120", "300927925", "200763672", "335307943", "598270589", "903346276", "924978345", "693254745", "257657724", "850502252", "932558268", "448371422", "983738356", "722968363", "788035911", "888310563", "769804722", "972117900", "543541401", "337931787", "197527962", "584187436", "146615022", "135864245", "707270628", "469339323", "973019713", "936069118", "393399173", "775724196", "384553569", "134402120", "824596458", "228543472", "911862343", "320175993", "589174252", "194111847", "762251943", "852723014", "765385729", "868919801", "752500933", "462957489", "716737967", "393696093", "666673034", "979938256", "412304455", "492470264", "338929623", "482431185", "272037583", "636635136", "961342233", "175471675", "337081152", "534009313", "316705054", "691927158", "565082865", "142899680", "836347430", "419059598", "450506836", "811163902", "782946366", "350087988", "669946080", "340272927", "958339017", "160750854", "452435022", "874373483", "836335200", "810868752", "574761992", "814350581", "320529884", "170906770", "281781727", "456890010", "827115696", "573537027", "731727868", "658540844", "292695420", "390201175", "566525465", "824777936", "107094496", "232672894", "707103472", "724064421", "571173518", "379620397", "373707252", "726914215", "179640740", "228168928", "531211072", "469954514", "528864568", "670463263", "359430605", "444988298", "649686068", "395230209", "248435431", "213056826", "565231460", "514341104", "518861538", "443502140", "573724621", "414374315", "367223817", "678029561", "756299585", "133177745", "636228567", "919770193", "709813040", "261431324", "510085994", "747343420", "404656833", "269209516", "734822708", "453919410", "367570465", "657543814", "763594228", "611281609", "289453595", "834985244", "626997476", "958889245", "558178538", "819166862", "328383284", "417939829", "416402763", "463366258", "364168888", "930431652", "844381397", "708068048", "669150429", "723226284", "467779725", "557526385", "686815458", "397111082", "690485686", "581327450", "564655429", "240861678", "252422374", "340951955", "774478203", "470304489", "812360543", "541337645", "157720547", "792379212", "155731099", "907441794", "495760637", "194201326", "927437609", "985803711", "505230551", "557124590", "689668792", "271107232", "858328777", "595803546", "204711025", "357743227", "428132706", "822256016", "242760843", "116372096", "858911138", "634925603", "414737433", "995486271", "561436778", "132744193", "930095142", "847972714", "633298736", "354194450", "979635971", "582675421", "204215031", "141372323", "943322080", "240957915", "106345087", "429049539", "323088282", "698265755", "469602233", "658736109", "400654548", "190689027", "341966205", "817742824", "820338505", "966524851", "234795647", "103243756"})
		Me.lbNumber2.Location = New System.Drawing.Point(308, 191)
		Me.lbNumber2.Name = "lbNumber2"
		Me.lbNumber2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbNumber2.Size = New System.Drawing.Size(81, 18)
		Me.lbNumber2.TabIndex = 2
		Me.lbNumber2.TabStop = False
		Me.lbNumber2.Visible = False
		'
		'timerProceed
		'
		Me.timerProceed.Enabled = True
		Me.timerProceed.Interval = 2000
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
		Me.Label2.Location = New System.Drawing.Point(370, -1)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(17, 17)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "©"
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.DarkGreen
		Me.lblVersion.Location = New System.Drawing.Point(335, 46)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(61, 17)
		Me.lblVersion.TabIndex = 4
		Me.lblVersion.Text = "v."
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblUserSplash
		'
		Me.lblUserSplash.BackColor = System.Drawing.Color.Transparent
		Me.lblUserSplash.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUserSplash.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUserSplash.ForeColor = System.Drawing.Color.DarkGreen
		Me.lblUserSplash.Location = New System.Drawing.Point(123, 46)
		Me.lblUserSplash.Name = "lblUserSplash"
		Me.lblUserSplash.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUserSplash.Size = New System.Drawing.Size(215, 17)
		Me.lblUserSplash.TabIndex = 1
		Me.lblUserSplash.Text = "Jane Sample"
		Me.lblUserSplash.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.DarkGreen
		Me.Label1.Location = New System.Drawing.Point(12, 46)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(105, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Registered to:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PictureBox2
		'
		Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(100, 67)
		Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(300, 4)
		Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox2.TabIndex = 7
		Me.PictureBox2.TabStop = False
		'
		'frmSplash
		'
		Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.White
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(399, 68)
		Me.ControlBox = False
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.lbNumber1)
		Me.Controls.Add(Me.lbNumber2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblUserSplash)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "frmSplash"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
#End Region
End Class
