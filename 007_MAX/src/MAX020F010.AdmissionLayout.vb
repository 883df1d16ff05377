Partial Public Class MAX020F010
    Inherits MAX000F020

    '''-----------------------------------------------------------------------------
    ''' <summary>
    '''    デザイナーサポートに必要なメソッドです。
    '''    このメソッドの内容をコード エディターを使用して変更しないでください。
    ''' </summary>
    '''-----------------------------------------------------------------------------
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp007MAX020F010 = New System.Windows.Forms.GroupBox
        Me.lbl009MAX020F010 = New System.Windows.Forms.Label
        Me.lbl055MAX020F010 = New System.Windows.Forms.Label
        Me.chk062MAX020F010 = New XCM.BT_CheckBox
        Me.lbl069MAX020F010 = New System.Windows.Forms.Label
        Me.btn068MAX020F010 = New System.Windows.Forms.Button
        Me.lbl067MAX020F010 = New System.Windows.Forms.Label
        Me.lbl066MAX020F010 = New System.Windows.Forms.Label
        Me.lbl063MAX020F010 = New System.Windows.Forms.Label
        Me.btn065MAX020F010 = New System.Windows.Forms.Button
        Me.lbl064MAX020F010 = New System.Windows.Forms.Label
        Me.btn061MAX020F010 = New System.Windows.Forms.Button
        Me.lbl060MAX020F010 = New System.Windows.Forms.Label
        Me.chk059MAX020F010 = New XCM.BT_CheckBox
        Me.btn058MAX020F010 = New System.Windows.Forms.Button
        Me.lbl057MAX020F010 = New System.Windows.Forms.Label
        Me.chk056MAX020F010 = New XCM.BT_CheckBox
        Me.btn054MAX020F010 = New System.Windows.Forms.Button
        Me.lbl053MAX020F010 = New System.Windows.Forms.Label
        Me.chk052MAX020F010 = New XCM.BT_CheckBox
        Me.btn051MAX020F010 = New System.Windows.Forms.Button
        Me.lbl050MAX020F010 = New System.Windows.Forms.Label
        Me.chk049MAX020F010 = New XCM.BT_CheckBox
        Me.btn048MAX020F010 = New System.Windows.Forms.Button
        Me.lbl047MAX020F010 = New System.Windows.Forms.Label
        Me.chk046MAX020F010 = New XCM.BT_CheckBox
        Me.btn045MAX020F010 = New System.Windows.Forms.Button
        Me.lbl044MAX020F010 = New System.Windows.Forms.Label
        Me.chk043MAX020F010 = New XCM.BT_CheckBox
        Me.btn042MAX020F010 = New System.Windows.Forms.Button
        Me.lbl041MAX020F010 = New System.Windows.Forms.Label
        Me.chk040MAX020F010 = New XCM.BT_CheckBox
        Me.btn039MAX020F010 = New System.Windows.Forms.Button
        Me.lbl038MAX020F010 = New System.Windows.Forms.Label
        Me.chk037MAX020F010 = New XCM.BT_CheckBox
        Me.btn036MAX020F010 = New System.Windows.Forms.Button
        Me.lbl035MAX020F010 = New System.Windows.Forms.Label
        Me.chk034MAX020F010 = New XCM.BT_CheckBox
        Me.btn021MAX020F010 = New System.Windows.Forms.Button
        Me.lbl020MAX020F010 = New System.Windows.Forms.Label
        Me.chk019MAX020F010 = New XCM.BT_CheckBox
        Me.btn018MAX020F010 = New System.Windows.Forms.Button
        Me.lbl017MAX020F010 = New System.Windows.Forms.Label
        Me.chk016MAX020F010 = New XCM.BT_CheckBox
        Me.btn015MAX020F010 = New System.Windows.Forms.Button
        Me.lbl014MAX020F010 = New System.Windows.Forms.Label
        Me.chk013MAX020F010 = New XCM.BT_CheckBox
        Me.btn033MAX020F010 = New System.Windows.Forms.Button
        Me.lbl032MAX020F010 = New System.Windows.Forms.Label
        Me.chk031MAX020F010 = New XCM.BT_CheckBox
        Me.btn030MAX020F010 = New System.Windows.Forms.Button
        Me.lbl029MAX020F010 = New System.Windows.Forms.Label
        Me.chk028MAX020F010 = New XCM.BT_CheckBox
        Me.btn027MAX020F010 = New System.Windows.Forms.Button
        Me.lbl026MAX020F010 = New System.Windows.Forms.Label
        Me.chk025MAX020F010 = New XCM.BT_CheckBox
        Me.btn024MAX020F010 = New System.Windows.Forms.Button
        Me.btn012MAX020F010 = New System.Windows.Forms.Button
        Me.lbl023MAX020F010 = New System.Windows.Forms.Label
        Me.lbl011MAX020F010 = New System.Windows.Forms.Label
        Me.chk022MAX020F010 = New XCM.BT_CheckBox
        Me.chk010MAX020F010 = New XCM.BT_CheckBox
        Me.chk008MAX020F010 = New XCM.BT_CheckBox
        Me.chk071MAX020F010 = New XCM.BT_CheckBox
        Me.chk073MAX020F010 = New XCM.BT_CheckBox
        Me.chk082MAX020F010 = New XCM.BT_CheckBox
        Me.lbl074MAX020F010 = New System.Windows.Forms.Label
        Me.lbl083MAX020F010 = New System.Windows.Forms.Label
        Me.btn075MAX020F010 = New System.Windows.Forms.Button
        Me.btn084MAX020F010 = New System.Windows.Forms.Button
        Me.chk085MAX020F010 = New XCM.BT_CheckBox
        Me.lbl086MAX020F010 = New System.Windows.Forms.Label
        Me.btn087MAX020F010 = New System.Windows.Forms.Button
        Me.chk088MAX020F010 = New XCM.BT_CheckBox
        Me.lbl089MAX020F010 = New System.Windows.Forms.Label
        Me.btn090MAX020F010 = New System.Windows.Forms.Button
        Me.chk091MAX020F010 = New XCM.BT_CheckBox
        Me.lbl092MAX020F010 = New System.Windows.Forms.Label
        Me.btn093MAX020F010 = New System.Windows.Forms.Button
        Me.chk076MAX020F010 = New XCM.BT_CheckBox
        Me.lbl077MAX020F010 = New System.Windows.Forms.Label
        Me.btn078MAX020F010 = New System.Windows.Forms.Button
        Me.chk079MAX020F010 = New XCM.BT_CheckBox
        Me.lbl080MAX020F010 = New System.Windows.Forms.Label
        Me.btn081MAX020F010 = New System.Windows.Forms.Button
        Me.chk094MAX020F010 = New XCM.BT_CheckBox
        Me.lbl095MAX020F010 = New System.Windows.Forms.Label
        Me.btn096MAX020F010 = New System.Windows.Forms.Button
        Me.chk097MAX020F010 = New XCM.BT_CheckBox
        Me.lbl098MAX020F010 = New System.Windows.Forms.Label
        Me.btn099MAX020F010 = New System.Windows.Forms.Button
        Me.chk100MAX020F010 = New XCM.BT_CheckBox
        Me.lbl101MAX020F010 = New System.Windows.Forms.Label
        Me.btn102MAX020F010 = New System.Windows.Forms.Button
        Me.chk110MAX020F010 = New XCM.BT_CheckBox
        Me.lbl111MAX020F010 = New System.Windows.Forms.Label
        Me.btn112MAX020F010 = New System.Windows.Forms.Button
        Me.chk113MAX020F010 = New XCM.BT_CheckBox
        Me.lbl114MAX020F010 = New System.Windows.Forms.Label
        Me.btn115MAX020F010 = New System.Windows.Forms.Button
        Me.chk130MAX020F010 = New XCM.BT_CheckBox
        Me.lbl131MAX020F010 = New System.Windows.Forms.Label
        Me.btn132MAX020F010 = New System.Windows.Forms.Button
        Me.chk124MAX020F010 = New XCM.BT_CheckBox
        Me.grp070MAX020F010 = New System.Windows.Forms.GroupBox
        Me.lbl072MAX020F010 = New System.Windows.Forms.Label
        Me.btn126MAX020F010 = New System.Windows.Forms.Button
        Me.lbl129MAX020F010 = New System.Windows.Forms.Label
        Me.lbl128MAX020F010 = New System.Windows.Forms.Label
        Me.lbl127MAX020F010 = New System.Windows.Forms.Label
        Me.lbl125MAX020F010 = New System.Windows.Forms.Label
        Me.btn118MAX020F010 = New System.Windows.Forms.Button
        Me.lbl123MAX020F010 = New System.Windows.Forms.Label
        Me.lbl122MAX020F010 = New System.Windows.Forms.Label
        Me.lbl121MAX020F010 = New System.Windows.Forms.Label
        Me.lbl120MAX020F010 = New System.Windows.Forms.Label
        Me.lbl119MAX020F010 = New System.Windows.Forms.Label
        Me.lbl109MAX020F010 = New System.Windows.Forms.Label
        Me.lbl108MAX020F010 = New System.Windows.Forms.Label
        Me.lbl107MAX020F010 = New System.Windows.Forms.Label
        Me.lbl106MAX020F010 = New System.Windows.Forms.Label
        Me.lbl105MAX020F010 = New System.Windows.Forms.Label
        Me.lbl104MAX020F010 = New System.Windows.Forms.Label
        Me.lbl103MAX020F010 = New System.Windows.Forms.Label
        Me.lbl117MAX020F010 = New System.Windows.Forms.Label
        Me.chk116MAX020F010 = New XCM.BT_CheckBox
        Me.tab133MAX020F010 = New System.Windows.Forms.TabControl
        Me.tpg134MAX020F010 = New System.Windows.Forms.TabPage
        Me.lbl150MAX020F010 = New System.Windows.Forms.Label
        Me.lbl151MAX020F010 = New System.Windows.Forms.Label
        Me.btn195MAX020F010 = New System.Windows.Forms.Button
        Me.chk192MAX020F010 = New XCM.BT_CheckBox
        Me.lbl190MAX020F010 = New System.Windows.Forms.Label
        Me.lbl185MAX020F010 = New System.Windows.Forms.Label
        Me.lbl148MAX020F010 = New System.Windows.Forms.Label
        Me.lbl146MAX020F010 = New System.Windows.Forms.Label
        Me.btn194MAX020F010 = New System.Windows.Forms.Button
        Me.lbl193MAX020F010 = New System.Windows.Forms.Label
        Me.btn145MAX020F010 = New System.Windows.Forms.Button
        Me.lbl144MAX020F010 = New System.Windows.Forms.Label
        Me.chk143MAX020F010 = New XCM.BT_CheckBox
        Me.lbl191MAX020F010 = New System.Windows.Forms.Label
        Me.btn189MAX020F010 = New System.Windows.Forms.Button
        Me.lbl188MAX020F010 = New System.Windows.Forms.Label
        Me.chk187MAX020F010 = New XCM.BT_CheckBox
        Me.lbl186MAX020F010 = New System.Windows.Forms.Label
        Me.btn184MAX020F010 = New System.Windows.Forms.Button
        Me.lbl183MAX020F010 = New System.Windows.Forms.Label
        Me.chk182MAX020F010 = New XCM.BT_CheckBox
        Me.btn181MAX020F010 = New System.Windows.Forms.Button
        Me.lbl180MAX020F010 = New System.Windows.Forms.Label
        Me.chk179MAX020F010 = New XCM.BT_CheckBox
        Me.btn178MAX020F010 = New System.Windows.Forms.Button
        Me.lbl177MAX020F010 = New System.Windows.Forms.Label
        Me.chk176MAX020F010 = New XCM.BT_CheckBox
        Me.btn175MAX020F010 = New System.Windows.Forms.Button
        Me.lbl174MAX020F010 = New System.Windows.Forms.Label
        Me.chk173MAX020F010 = New XCM.BT_CheckBox
        Me.btn172MAX020F010 = New System.Windows.Forms.Button
        Me.lbl171MAX020F010 = New System.Windows.Forms.Label
        Me.chk170MAX020F010 = New XCM.BT_CheckBox
        Me.btn169MAX020F010 = New System.Windows.Forms.Button
        Me.lbl168MAX020F010 = New System.Windows.Forms.Label
        Me.chk167MAX020F010 = New XCM.BT_CheckBox
        Me.btn166MAX020F010 = New System.Windows.Forms.Button
        Me.lbl165MAX020F010 = New System.Windows.Forms.Label
        Me.chk164MAX020F010 = New XCM.BT_CheckBox
        Me.btn163MAX020F010 = New System.Windows.Forms.Button
        Me.lbl162MAX020F010 = New System.Windows.Forms.Label
        Me.chk161MAX020F010 = New XCM.BT_CheckBox
        Me.btn160MAX020F010 = New System.Windows.Forms.Button
        Me.lbl159MAX020F010 = New System.Windows.Forms.Label
        Me.chk158MAX020F010 = New XCM.BT_CheckBox
        Me.btn157MAX020F010 = New System.Windows.Forms.Button
        Me.lbl156MAX020F010 = New System.Windows.Forms.Label
        Me.chk155MAX020F010 = New XCM.BT_CheckBox
        Me.btn154MAX020F010 = New System.Windows.Forms.Button
        Me.lbl153MAX020F010 = New System.Windows.Forms.Label
        Me.chk152MAX020F010 = New XCM.BT_CheckBox
        Me.lbl149MAX020F010 = New System.Windows.Forms.Label
        Me.lbl147MAX020F010 = New System.Windows.Forms.Label
        Me.btn137MAX020F010 = New System.Windows.Forms.Button
        Me.lbl136MAX020F010 = New System.Windows.Forms.Label
        Me.chk135MAX020F010 = New XCM.BT_CheckBox
        Me.grp138MAX020F010 = New System.Windows.Forms.GroupBox
        Me.cmb141MAX020F010 = New XCM.BT_MultiComboBox
        Me.lbl142MAX020F010 = New System.Windows.Forms.Label
        Me.rdo140MAX020F010 = New XCM.BT_RadioButton
        Me.rdo139MAX020F010 = New XCM.BT_RadioButton
        Me.tpg196MAX020F010 = New System.Windows.Forms.TabPage
        Me.btn206MAX020F010 = New System.Windows.Forms.Button
        Me.lbl205MAX020F010 = New System.Windows.Forms.Label
        Me.chk204MAX020F010 = New XCM.BT_CheckBox
        Me.btn263MAX020F010 = New System.Windows.Forms.Button
        Me.lbl262MAX020F010 = New System.Windows.Forms.Label
        Me.chk261MAX020F010 = New XCM.BT_CheckBox
        Me.btn260MAX020F010 = New System.Windows.Forms.Button
        Me.lbl259MAX020F010 = New System.Windows.Forms.Label
        Me.chk258MAX020F010 = New XCM.BT_CheckBox
        Me.btn257MAX020F010 = New System.Windows.Forms.Button
        Me.lbl256MAX020F010 = New System.Windows.Forms.Label
        Me.chk255MAX020F010 = New XCM.BT_CheckBox
        Me.btn254MAX020F010 = New System.Windows.Forms.Button
        Me.lbl253MAX020F010 = New System.Windows.Forms.Label
        Me.chk252MAX020F010 = New XCM.BT_CheckBox
        Me.btn251MAX020F010 = New System.Windows.Forms.Button
        Me.lbl250MAX020F010 = New System.Windows.Forms.Label
        Me.chk249MAX020F010 = New XCM.BT_CheckBox
        Me.btn248MAX020F010 = New System.Windows.Forms.Button
        Me.lbl247MAX020F010 = New System.Windows.Forms.Label
        Me.chk246MAX020F010 = New XCM.BT_CheckBox
        Me.btn245MAX020F010 = New System.Windows.Forms.Button
        Me.lbl244MAX020F010 = New System.Windows.Forms.Label
        Me.chk243MAX020F010 = New XCM.BT_CheckBox
        Me.btn242MAX020F010 = New System.Windows.Forms.Button
        Me.lbl241MAX020F010 = New System.Windows.Forms.Label
        Me.chk240MAX020F010 = New XCM.BT_CheckBox
        Me.btn239MAX020F010 = New System.Windows.Forms.Button
        Me.lbl238MAX020F010 = New System.Windows.Forms.Label
        Me.chk237MAX020F010 = New XCM.BT_CheckBox
        Me.btn236MAX020F010 = New System.Windows.Forms.Button
        Me.lbl235MAX020F010 = New System.Windows.Forms.Label
        Me.chk234MAX020F010 = New XCM.BT_CheckBox
        Me.btn233MAX020F010 = New System.Windows.Forms.Button
        Me.lbl232MAX020F010 = New System.Windows.Forms.Label
        Me.chk231MAX020F010 = New XCM.BT_CheckBox
        Me.btn230MAX020F010 = New System.Windows.Forms.Button
        Me.lbl229MAX020F010 = New System.Windows.Forms.Label
        Me.chk228MAX020F010 = New XCM.BT_CheckBox
        Me.btn227MAX020F010 = New System.Windows.Forms.Button
        Me.lbl226MAX020F010 = New System.Windows.Forms.Label
        Me.chk225MAX020F010 = New XCM.BT_CheckBox
        Me.btn224MAX020F010 = New System.Windows.Forms.Button
        Me.lbl223MAX020F010 = New System.Windows.Forms.Label
        Me.chk222MAX020F010 = New XCM.BT_CheckBox
        Me.btn221MAX020F010 = New System.Windows.Forms.Button
        Me.lbl220MAX020F010 = New System.Windows.Forms.Label
        Me.chk219MAX020F010 = New XCM.BT_CheckBox
        Me.btn264MAX020F010 = New System.Windows.Forms.Button
        Me.btn218MAX020F010 = New System.Windows.Forms.Button
        Me.lbl217MAX020F010 = New System.Windows.Forms.Label
        Me.chk216MAX020F010 = New XCM.BT_CheckBox
        Me.btn215MAX020F010 = New System.Windows.Forms.Button
        Me.lbl214MAX020F010 = New System.Windows.Forms.Label
        Me.chk213MAX020F010 = New XCM.BT_CheckBox
        Me.btn212MAX020F010 = New System.Windows.Forms.Button
        Me.lbl211MAX020F010 = New System.Windows.Forms.Label
        Me.chk210MAX020F010 = New XCM.BT_CheckBox
        Me.btn209MAX020F010 = New System.Windows.Forms.Button
        Me.lbl208MAX020F010 = New System.Windows.Forms.Label
        Me.chk207MAX020F010 = New XCM.BT_CheckBox
        Me.lbl198MAX020F010 = New System.Windows.Forms.Label
        Me.chk197MAX020F010 = New XCM.BT_CheckBox
        Me.grp199MAX020F010 = New System.Windows.Forms.GroupBox
        Me.cmb202MAX020F010 = New XCM.BT_MultiComboBox
        Me.lbl203MAX020F010 = New System.Windows.Forms.Label
        Me.rdo201MAX020F010 = New XCM.BT_RadioButton
        Me.rdo200MAX020F010 = New XCM.BT_RadioButton
        Me.tpg265MAX020F010 = New System.Windows.Forms.TabPage
        Me.btn294MAX020F010 = New System.Windows.Forms.Button
        Me.btn275MAX020F010 = New System.Windows.Forms.Button
        Me.lbl274MAX020F010 = New System.Windows.Forms.Label
        Me.chk273MAX020F010 = New XCM.BT_CheckBox
        Me.btn293MAX020F010 = New System.Windows.Forms.Button
        Me.lbl292MAX020F010 = New System.Windows.Forms.Label
        Me.chk291MAX020F010 = New XCM.BT_CheckBox
        Me.btn290MAX020F010 = New System.Windows.Forms.Button
        Me.lbl289MAX020F010 = New System.Windows.Forms.Label
        Me.chk288MAX020F010 = New XCM.BT_CheckBox
        Me.btn287MAX020F010 = New System.Windows.Forms.Button
        Me.lbl286MAX020F010 = New System.Windows.Forms.Label
        Me.chk285MAX020F010 = New XCM.BT_CheckBox
        Me.btn284MAX020F010 = New System.Windows.Forms.Button
        Me.lbl283MAX020F010 = New System.Windows.Forms.Label
        Me.chk282MAX020F010 = New XCM.BT_CheckBox
        Me.btn281MAX020F010 = New System.Windows.Forms.Button
        Me.lbl280MAX020F010 = New System.Windows.Forms.Label
        Me.chk279MAX020F010 = New XCM.BT_CheckBox
        Me.btn278MAX020F010 = New System.Windows.Forms.Button
        Me.lbl277MAX020F010 = New System.Windows.Forms.Label
        Me.chk276MAX020F010 = New XCM.BT_CheckBox
        Me.lbl267MAX020F010 = New System.Windows.Forms.Label
        Me.chk266MAX020F010 = New XCM.BT_CheckBox
        Me.grp268MAX020F010 = New System.Windows.Forms.GroupBox
        Me.cmb271MAX020F010 = New XCM.BT_MultiComboBox
        Me.lbl272MAX020F010 = New System.Windows.Forms.Label
        Me.rdo270MAX020F010 = New XCM.BT_RadioButton
        Me.rdo269MAX020F010 = New XCM.BT_RadioButton
        Me.tpg295MAX020F010 = New System.Windows.Forms.TabPage
        Me.btn324MAX020F010 = New System.Windows.Forms.Button
        Me.btn305MAX020F010 = New System.Windows.Forms.Button
        Me.lbl304MAX020F010 = New System.Windows.Forms.Label
        Me.chk303MAX020F010 = New XCM.BT_CheckBox
        Me.btn323MAX020F010 = New System.Windows.Forms.Button
        Me.lbl322MAX020F010 = New System.Windows.Forms.Label
        Me.chk321MAX020F010 = New XCM.BT_CheckBox
        Me.btn320MAX020F010 = New System.Windows.Forms.Button
        Me.lbl319MAX020F010 = New System.Windows.Forms.Label
        Me.chk318MAX020F010 = New XCM.BT_CheckBox
        Me.btn317MAX020F010 = New System.Windows.Forms.Button
        Me.lbl316MAX020F010 = New System.Windows.Forms.Label
        Me.chk315MAX020F010 = New XCM.BT_CheckBox
        Me.btn314MAX020F010 = New System.Windows.Forms.Button
        Me.lbl313MAX020F010 = New System.Windows.Forms.Label
        Me.chk312MAX020F010 = New XCM.BT_CheckBox
        Me.btn311MAX020F010 = New System.Windows.Forms.Button
        Me.lbl310MAX020F010 = New System.Windows.Forms.Label
        Me.chk309MAX020F010 = New XCM.BT_CheckBox
        Me.btn308MAX020F010 = New System.Windows.Forms.Button
        Me.lbl307MAX020F010 = New System.Windows.Forms.Label
        Me.chk306MAX020F010 = New XCM.BT_CheckBox
        Me.lbl297MAX020F010 = New System.Windows.Forms.Label
        Me.chk296MAX020F010 = New XCM.BT_CheckBox
        Me.grp298MAX020F010 = New System.Windows.Forms.GroupBox
        Me.cmb301MAX020F010 = New XCM.BT_MultiComboBox
        Me.lbl302MAX020F010 = New System.Windows.Forms.Label
        Me.rdo300MAX020F010 = New XCM.BT_RadioButton
        Me.rdo299MAX020F010 = New XCM.BT_RadioButton
        Me.tpg325MAX020F010 = New System.Windows.Forms.TabPage
        Me.btn361MAX020F010 = New System.Windows.Forms.Button
        Me.lbl329MAX020F010 = New System.Windows.Forms.Label
        Me.lbl356MAX020F010 = New System.Windows.Forms.Label
        Me.btn350MAX020F010 = New System.Windows.Forms.Button
        Me.lbl355MAX020F010 = New System.Windows.Forms.Label
        Me.lbl353MAX020F010 = New System.Windows.Forms.Label
        Me.lbl351MAX020F010 = New System.Windows.Forms.Label
        Me.btn335MAX020F010 = New System.Windows.Forms.Button
        Me.lbl334MAX020F010 = New System.Windows.Forms.Label
        Me.chk333MAX020F010 = New XCM.BT_CheckBox
        Me.lbl328MAX020F010 = New System.Windows.Forms.Label
        Me.lbl349MAX020F010 = New System.Windows.Forms.Label
        Me.chk348MAX020F010 = New XCM.BT_CheckBox
        Me.btn360MAX020F010 = New System.Windows.Forms.Button
        Me.lbl359MAX020F010 = New System.Windows.Forms.Label
        Me.chk358MAX020F010 = New XCM.BT_CheckBox
        Me.lbl357MAX020F010 = New System.Windows.Forms.Label
        Me.lbl354MAX020F010 = New System.Windows.Forms.Label
        Me.lbl352MAX020F010 = New System.Windows.Forms.Label
        Me.btn347MAX020F010 = New System.Windows.Forms.Button
        Me.lbl346MAX020F010 = New System.Windows.Forms.Label
        Me.chk345MAX020F010 = New XCM.BT_CheckBox
        Me.btn344MAX020F010 = New System.Windows.Forms.Button
        Me.lbl343MAX020F010 = New System.Windows.Forms.Label
        Me.chk342MAX020F010 = New XCM.BT_CheckBox
        Me.btn341MAX020F010 = New System.Windows.Forms.Button
        Me.lbl340MAX020F010 = New System.Windows.Forms.Label
        Me.chk339MAX020F010 = New XCM.BT_CheckBox
        Me.btn338MAX020F010 = New System.Windows.Forms.Button
        Me.lbl337MAX020F010 = New System.Windows.Forms.Label
        Me.chk336MAX020F010 = New XCM.BT_CheckBox
        Me.btn332MAX020F010 = New System.Windows.Forms.Button
        Me.lbl331MAX020F010 = New System.Windows.Forms.Label
        Me.chk330MAX020F010 = New XCM.BT_CheckBox
        Me.lbl327MAX020F010 = New System.Windows.Forms.Label
        Me.chk326MAX020F010 = New XCM.BT_CheckBox
        Me.tpg362MAX020F010 = New System.Windows.Forms.TabPage
        Me.btn385MAX020F010 = New System.Windows.Forms.Button
        Me.btn384MAX020F010 = New System.Windows.Forms.Button
        Me.lbl383MAX020F010 = New System.Windows.Forms.Label
        Me.chk382MAX020F010 = New XCM.BT_CheckBox
        Me.btn381MAX020F010 = New System.Windows.Forms.Button
        Me.lbl380MAX020F010 = New System.Windows.Forms.Label
        Me.chk379MAX020F010 = New XCM.BT_CheckBox
        Me.btn378MAX020F010 = New System.Windows.Forms.Button
        Me.lbl377MAX020F010 = New System.Windows.Forms.Label
        Me.chk376MAX020F010 = New XCM.BT_CheckBox
        Me.lbl375MAX020F010 = New System.Windows.Forms.Label
        Me.chk374MAX020F010 = New XCM.BT_CheckBox
        Me.btn373MAX020F010 = New System.Windows.Forms.Button
        Me.lbl372MAX020F010 = New System.Windows.Forms.Label
        Me.chk371MAX020F010 = New XCM.BT_CheckBox
        Me.btn370MAX020F010 = New System.Windows.Forms.Button
        Me.lbl369MAX020F010 = New System.Windows.Forms.Label
        Me.chk368MAX020F010 = New XCM.BT_CheckBox
        Me.btn367MAX020F010 = New System.Windows.Forms.Button
        Me.lbl366MAX020F010 = New System.Windows.Forms.Label
        Me.chk365MAX020F010 = New XCM.BT_CheckBox
        Me.lbl364MAX020F010 = New System.Windows.Forms.Label
        Me.chk363MAX020F010 = New XCM.BT_CheckBox
        Me.lbl003MAX020F010 = New System.Windows.Forms.Label
        Me.chk001MAX020F010 = New XCM.BT_CheckBox
        Me.lbl006MAX020F010 = New System.Windows.Forms.Label
        Me.chk004MAX020F010 = New XCM.BT_CheckBox
        Me.cmb002MAX020F010 = New XCM.BT_MultiComboBox
        Me.cmb005MAX020F010 = New XCM.BT_MultiComboBox
        Me.pnl001MAX000F020.SuspendLayout()
        Me.grp004MAX000F020.SuspendLayout()
        Me.grp006MAX000F020.SuspendLayout()
        Me.grp024MAX000F020.SuspendLayout()
        Me.grp007MAX020F010.SuspendLayout()
        Me.grp070MAX020F010.SuspendLayout()
        Me.tab133MAX020F010.SuspendLayout()
        Me.tpg134MAX020F010.SuspendLayout()
        Me.grp138MAX020F010.SuspendLayout()
        Me.tpg196MAX020F010.SuspendLayout()
        Me.grp199MAX020F010.SuspendLayout()
        Me.tpg265MAX020F010.SuspendLayout()
        Me.grp268MAX020F010.SuspendLayout()
        Me.tpg295MAX020F010.SuspendLayout()
        Me.grp298MAX020F010.SuspendLayout()
        Me.tpg325MAX020F010.SuspendLayout()
        Me.tpg362MAX020F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002MAX000F020
        '
        Me.lbl002MAX000F020.Size = New System.Drawing.Size(337, 35)
        Me.lbl002MAX000F020.Text = "未 入 力 チ ェ ッ ク"
        '
        'grp004MAX000F020
        '
        Me.grp004MAX000F020.Controls.Add(Me.cmb005MAX020F010)
        Me.grp004MAX000F020.Controls.Add(Me.cmb002MAX020F010)
        Me.grp004MAX000F020.Controls.Add(Me.lbl006MAX020F010)
        Me.grp004MAX000F020.Controls.Add(Me.chk004MAX020F010)
        Me.grp004MAX000F020.Controls.Add(Me.lbl003MAX020F010)
        Me.grp004MAX000F020.Controls.Add(Me.chk001MAX020F010)
        Me.grp004MAX000F020.TabIndex = 1
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.grp024MAX000F020, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.grp006MAX000F020, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.chk001MAX020F010, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.lbl003MAX020F010, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.chk004MAX020F010, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.lbl006MAX020F010, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.cmb002MAX020F010, 0)
        Me.grp004MAX000F020.Controls.SetChildIndex(Me.cmb005MAX020F010, 0)
        '
        'grp006MAX000F020
        '
        Me.grp006MAX000F020.TabIndex = 5
        '
        'grp024MAX000F020
        '
        Me.grp024MAX000F020.TabIndex = 18
        '
        'chk007MAX000F020
        '
        Me.chk007MAX000F020.TabIndex = 5
        '
        'cmb012MAX000F020
        '
        Me.cmb012MAX000F020.TabIndex = 9
        '
        'chk014MAX000F020
        '
        Me.chk014MAX000F020.TabIndex = 10
        '
        'dte023MAX000F020
        '
        Me.dte023MAX000F020.TabIndex = 17
        '
        'msk015MAX000F020
        '
        Me.msk015MAX000F020.TabIndex = 11
        '
        'dte021MAX000F020
        '
        Me.dte021MAX000F020.TabIndex = 16
        '
        'chk020MAX000F020
        '
        Me.chk020MAX000F020.TabIndex = 15
        '
        'dte019MAX000F020
        '
        Me.dte019MAX000F020.TabIndex = 14
        '
        'dte017MAX000F020
        '
        Me.dte017MAX000F020.TabIndex = 13
        '
        'chk016MAX000F020
        '
        Me.chk016MAX000F020.TabIndex = 12
        '
        'chk011MAX000F020
        '
        Me.chk011MAX000F020.TabIndex = 8
        '
        'dte010MAX000F020
        '
        Me.dte010MAX000F020.TabIndex = 7
        '
        'dte008MAX000F020
        '
        Me.dte008MAX000F020.TabIndex = 6
        '
        'msk030MAX000F020
        '
        Me.msk030MAX000F020.TabIndex = 22
        '
        'chk029MAX000F020
        '
        Me.chk029MAX000F020.TabIndex = 21
        '
        'dte034MAX000F020
        '
        Me.dte034MAX000F020.TabIndex = 25
        '
        'dte032MAX000F020
        '
        Me.dte032MAX000F020.TabIndex = 24
        '
        'chk031MAX000F020
        '
        Me.chk031MAX000F020.TabIndex = 23
        '
        'dte028MAX000F020
        '
        Me.dte028MAX000F020.TabIndex = 20
        '
        'dte026MAX000F020
        '
        Me.dte026MAX000F020.TabIndex = 19
        '
        'chk025MAX000F020
        '
        Me.chk025MAX000F020.TabIndex = 18
        '
        'grp007MAX020F010
        '
        Me.grp007MAX020F010.Controls.Add(Me.lbl009MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl055MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk062MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl069MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn068MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl067MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl066MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl063MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn065MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl064MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn061MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl060MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk059MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn058MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl057MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk056MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn054MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl053MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk052MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn051MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl050MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk049MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn048MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl047MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk046MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn045MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl044MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk043MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn042MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl041MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk040MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn039MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl038MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk037MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn036MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl035MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk034MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn021MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl020MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk019MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn018MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl017MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk016MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn015MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl014MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk013MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn033MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl032MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk031MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn030MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl029MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk028MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn027MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl026MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk025MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn024MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.btn012MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl023MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.lbl011MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk022MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk010MAX020F010)
        Me.grp007MAX020F010.Controls.Add(Me.chk008MAX020F010)
        Me.grp007MAX020F010.Location = New System.Drawing.Point(4, 190)
        Me.grp007MAX020F010.Name = "grp007MAX020F010"
        Me.grp007MAX020F010.Size = New System.Drawing.Size(1110, 140)
        Me.grp007MAX020F010.TabIndex = 0
        Me.grp007MAX020F010.TabStop = False
        '
        'lbl009MAX020F010
        '
        Me.lbl009MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl009MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl009MAX020F010.Location = New System.Drawing.Point(45, 40)
        Me.lbl009MAX020F010.Name = "lbl009MAX020F010"
        Me.lbl009MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl009MAX020F010.TabIndex = 0
        Me.lbl009MAX020F010.Text = "999,999"
        Me.lbl009MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl055MAX020F010
        '
        Me.lbl055MAX020F010.AutoSize = True
        Me.lbl055MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl055MAX020F010.Location = New System.Drawing.Point(79, 119)
        Me.lbl055MAX020F010.Name = "lbl055MAX020F010"
        Me.lbl055MAX020F010.Size = New System.Drawing.Size(35, 13)
        Me.lbl055MAX020F010.TabIndex = 0
        Me.lbl055MAX020F010.Text = "病名"
        '
        'chk062MAX020F010
        '
        Me.chk062MAX020F010.AutoSize = True
        Me.chk062MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk062MAX020F010.LinkControls = New String(-1) {}
        Me.chk062MAX020F010.Location = New System.Drawing.Point(516, 117)
        Me.chk062MAX020F010.Name = "chk062MAX020F010"
        Me.chk062MAX020F010.Size = New System.Drawing.Size(110, 17)
        Me.chk062MAX020F010.TabIndex = 0
        Me.chk062MAX020F010.TabStop = False
        Me.chk062MAX020F010.Text = "医療資源投入"
        Me.chk062MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl069MAX020F010
        '
        Me.lbl069MAX020F010.AutoSize = True
        Me.lbl069MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl069MAX020F010.Location = New System.Drawing.Point(919, 119)
        Me.lbl069MAX020F010.Name = "lbl069MAX020F010"
        Me.lbl069MAX020F010.Size = New System.Drawing.Size(21, 13)
        Me.lbl069MAX020F010.TabIndex = 0
        Me.lbl069MAX020F010.Text = "）"
        '
        'btn068MAX020F010
        '
        Me.btn068MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn068MAX020F010.Location = New System.Drawing.Point(890, 113)
        Me.btn068MAX020F010.Name = "btn068MAX020F010"
        Me.btn068MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn068MAX020F010.TabIndex = 0
        Me.btn068MAX020F010.TabStop = False
        Me.btn068MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl067MAX020F010
        '
        Me.lbl067MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl067MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl067MAX020F010.Location = New System.Drawing.Point(822, 115)
        Me.lbl067MAX020F010.Name = "lbl067MAX020F010"
        Me.lbl067MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl067MAX020F010.TabIndex = 0
        Me.lbl067MAX020F010.Text = "999,999"
        Me.lbl067MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl066MAX020F010
        '
        Me.lbl066MAX020F010.AutoSize = True
        Me.lbl066MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl066MAX020F010.Location = New System.Drawing.Point(783, 119)
        Me.lbl066MAX020F010.Name = "lbl066MAX020F010"
        Me.lbl066MAX020F010.Size = New System.Drawing.Size(35, 13)
        Me.lbl066MAX020F010.TabIndex = 0
        Me.lbl066MAX020F010.Text = "２位"
        '
        'lbl063MAX020F010
        '
        Me.lbl063MAX020F010.AutoSize = True
        Me.lbl063MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl063MAX020F010.Location = New System.Drawing.Point(621, 119)
        Me.lbl063MAX020F010.Name = "lbl063MAX020F010"
        Me.lbl063MAX020F010.Size = New System.Drawing.Size(49, 13)
        Me.lbl063MAX020F010.TabIndex = 0
        Me.lbl063MAX020F010.Text = "（１位"
        '
        'btn065MAX020F010
        '
        Me.btn065MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn065MAX020F010.Location = New System.Drawing.Point(744, 113)
        Me.btn065MAX020F010.Name = "btn065MAX020F010"
        Me.btn065MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn065MAX020F010.TabIndex = 0
        Me.btn065MAX020F010.TabStop = False
        Me.btn065MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl064MAX020F010
        '
        Me.lbl064MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl064MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl064MAX020F010.Location = New System.Drawing.Point(676, 115)
        Me.lbl064MAX020F010.Name = "lbl064MAX020F010"
        Me.lbl064MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl064MAX020F010.TabIndex = 0
        Me.lbl064MAX020F010.Text = "999,999"
        Me.lbl064MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn061MAX020F010
        '
        Me.btn061MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn061MAX020F010.Location = New System.Drawing.Point(487, 113)
        Me.btn061MAX020F010.Name = "btn061MAX020F010"
        Me.btn061MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn061MAX020F010.TabIndex = 0
        Me.btn061MAX020F010.TabStop = False
        Me.btn061MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl060MAX020F010
        '
        Me.lbl060MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl060MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl060MAX020F010.Location = New System.Drawing.Point(419, 115)
        Me.lbl060MAX020F010.Name = "lbl060MAX020F010"
        Me.lbl060MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl060MAX020F010.TabIndex = 0
        Me.lbl060MAX020F010.Text = "999,999"
        Me.lbl060MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk059MAX020F010
        '
        Me.chk059MAX020F010.AutoSize = True
        Me.chk059MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk059MAX020F010.LinkControls = New String(-1) {}
        Me.chk059MAX020F010.Location = New System.Drawing.Point(319, 117)
        Me.chk059MAX020F010.Name = "chk059MAX020F010"
        Me.chk059MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk059MAX020F010.TabIndex = 0
        Me.chk059MAX020F010.TabStop = False
        Me.chk059MAX020F010.Text = "入院契機"
        Me.chk059MAX020F010.UseVisualStyleBackColor = True
        '
        'btn058MAX020F010
        '
        Me.btn058MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn058MAX020F010.Location = New System.Drawing.Point(288, 113)
        Me.btn058MAX020F010.Name = "btn058MAX020F010"
        Me.btn058MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn058MAX020F010.TabIndex = 0
        Me.btn058MAX020F010.TabStop = False
        Me.btn058MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl057MAX020F010
        '
        Me.lbl057MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl057MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl057MAX020F010.Location = New System.Drawing.Point(220, 115)
        Me.lbl057MAX020F010.Name = "lbl057MAX020F010"
        Me.lbl057MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl057MAX020F010.TabIndex = 0
        Me.lbl057MAX020F010.Text = "999,999"
        Me.lbl057MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk056MAX020F010
        '
        Me.chk056MAX020F010.AutoSize = True
        Me.chk056MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk056MAX020F010.LinkControls = New String(-1) {}
        Me.chk056MAX020F010.Location = New System.Drawing.Point(120, 117)
        Me.chk056MAX020F010.Name = "chk056MAX020F010"
        Me.chk056MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk056MAX020F010.TabIndex = 0
        Me.chk056MAX020F010.TabStop = False
        Me.chk056MAX020F010.Text = "主病名"
        Me.chk056MAX020F010.UseVisualStyleBackColor = True
        '
        'btn054MAX020F010
        '
        Me.btn054MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn054MAX020F010.Location = New System.Drawing.Point(487, 88)
        Me.btn054MAX020F010.Name = "btn054MAX020F010"
        Me.btn054MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn054MAX020F010.TabIndex = 0
        Me.btn054MAX020F010.TabStop = False
        Me.btn054MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl053MAX020F010
        '
        Me.lbl053MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl053MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl053MAX020F010.Location = New System.Drawing.Point(419, 90)
        Me.lbl053MAX020F010.Name = "lbl053MAX020F010"
        Me.lbl053MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl053MAX020F010.TabIndex = 0
        Me.lbl053MAX020F010.Text = "999,999"
        Me.lbl053MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk052MAX020F010
        '
        Me.chk052MAX020F010.AutoSize = True
        Me.chk052MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk052MAX020F010.LinkControls = New String(-1) {}
        Me.chk052MAX020F010.Location = New System.Drawing.Point(319, 92)
        Me.chk052MAX020F010.Name = "chk052MAX020F010"
        Me.chk052MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk052MAX020F010.TabIndex = 0
        Me.chk052MAX020F010.TabStop = False
        Me.chk052MAX020F010.Text = "退院転帰"
        Me.chk052MAX020F010.UseVisualStyleBackColor = True
        '
        'btn051MAX020F010
        '
        Me.btn051MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn051MAX020F010.Location = New System.Drawing.Point(288, 88)
        Me.btn051MAX020F010.Name = "btn051MAX020F010"
        Me.btn051MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn051MAX020F010.TabIndex = 0
        Me.btn051MAX020F010.TabStop = False
        Me.btn051MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl050MAX020F010
        '
        Me.lbl050MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl050MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl050MAX020F010.Location = New System.Drawing.Point(220, 90)
        Me.lbl050MAX020F010.Name = "lbl050MAX020F010"
        Me.lbl050MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl050MAX020F010.TabIndex = 0
        Me.lbl050MAX020F010.Text = "999,999"
        Me.lbl050MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk049MAX020F010
        '
        Me.chk049MAX020F010.AutoSize = True
        Me.chk049MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk049MAX020F010.LinkControls = New String(-1) {}
        Me.chk049MAX020F010.Location = New System.Drawing.Point(120, 92)
        Me.chk049MAX020F010.Name = "chk049MAX020F010"
        Me.chk049MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk049MAX020F010.TabIndex = 0
        Me.chk049MAX020F010.TabStop = False
        Me.chk049MAX020F010.Text = "退院日"
        Me.chk049MAX020F010.UseVisualStyleBackColor = True
        '
        'btn048MAX020F010
        '
        Me.btn048MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn048MAX020F010.Location = New System.Drawing.Point(1078, 63)
        Me.btn048MAX020F010.Name = "btn048MAX020F010"
        Me.btn048MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn048MAX020F010.TabIndex = 0
        Me.btn048MAX020F010.TabStop = False
        Me.btn048MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl047MAX020F010
        '
        Me.lbl047MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl047MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl047MAX020F010.Location = New System.Drawing.Point(1010, 65)
        Me.lbl047MAX020F010.Name = "lbl047MAX020F010"
        Me.lbl047MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl047MAX020F010.TabIndex = 41
        Me.lbl047MAX020F010.Text = "999,999"
        Me.lbl047MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk046MAX020F010
        '
        Me.chk046MAX020F010.AutoSize = True
        Me.chk046MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk046MAX020F010.LinkControls = New String(-1) {}
        Me.chk046MAX020F010.Location = New System.Drawing.Point(910, 67)
        Me.chk046MAX020F010.Name = "chk046MAX020F010"
        Me.chk046MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk046MAX020F010.TabIndex = 0
        Me.chk046MAX020F010.TabStop = False
        Me.chk046MAX020F010.Text = "救急車有無"
        Me.chk046MAX020F010.UseVisualStyleBackColor = True
        '
        'btn045MAX020F010
        '
        Me.btn045MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn045MAX020F010.Location = New System.Drawing.Point(881, 63)
        Me.btn045MAX020F010.Name = "btn045MAX020F010"
        Me.btn045MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn045MAX020F010.TabIndex = 0
        Me.btn045MAX020F010.TabStop = False
        Me.btn045MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl044MAX020F010
        '
        Me.lbl044MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl044MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl044MAX020F010.Location = New System.Drawing.Point(813, 65)
        Me.lbl044MAX020F010.Name = "lbl044MAX020F010"
        Me.lbl044MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl044MAX020F010.TabIndex = 0
        Me.lbl044MAX020F010.Text = "999,999"
        Me.lbl044MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk043MAX020F010
        '
        Me.chk043MAX020F010.AutoSize = True
        Me.chk043MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk043MAX020F010.LinkControls = New String(-1) {}
        Me.chk043MAX020F010.Location = New System.Drawing.Point(713, 67)
        Me.chk043MAX020F010.Name = "chk043MAX020F010"
        Me.chk043MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk043MAX020F010.TabIndex = 0
        Me.chk043MAX020F010.TabStop = False
        Me.chk043MAX020F010.Text = "入院形態"
        Me.chk043MAX020F010.UseVisualStyleBackColor = True
        '
        'btn042MAX020F010
        '
        Me.btn042MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn042MAX020F010.Location = New System.Drawing.Point(684, 63)
        Me.btn042MAX020F010.Name = "btn042MAX020F010"
        Me.btn042MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn042MAX020F010.TabIndex = 0
        Me.btn042MAX020F010.TabStop = False
        Me.btn042MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl041MAX020F010
        '
        Me.lbl041MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl041MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl041MAX020F010.Location = New System.Drawing.Point(616, 65)
        Me.lbl041MAX020F010.Name = "lbl041MAX020F010"
        Me.lbl041MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl041MAX020F010.TabIndex = 0
        Me.lbl041MAX020F010.Text = "999,999"
        Me.lbl041MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk040MAX020F010
        '
        Me.chk040MAX020F010.AutoSize = True
        Me.chk040MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk040MAX020F010.LinkControls = New String(-1) {}
        Me.chk040MAX020F010.Location = New System.Drawing.Point(516, 67)
        Me.chk040MAX020F010.Name = "chk040MAX020F010"
        Me.chk040MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk040MAX020F010.TabIndex = 0
        Me.chk040MAX020F010.TabStop = False
        Me.chk040MAX020F010.Text = "入院目的"
        Me.chk040MAX020F010.UseVisualStyleBackColor = True
        '
        'btn039MAX020F010
        '
        Me.btn039MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn039MAX020F010.Location = New System.Drawing.Point(487, 63)
        Me.btn039MAX020F010.Name = "btn039MAX020F010"
        Me.btn039MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn039MAX020F010.TabIndex = 0
        Me.btn039MAX020F010.TabStop = False
        Me.btn039MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl038MAX020F010
        '
        Me.lbl038MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl038MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl038MAX020F010.Location = New System.Drawing.Point(419, 65)
        Me.lbl038MAX020F010.Name = "lbl038MAX020F010"
        Me.lbl038MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl038MAX020F010.TabIndex = 0
        Me.lbl038MAX020F010.Text = "999,999"
        Me.lbl038MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk037MAX020F010
        '
        Me.chk037MAX020F010.AutoSize = True
        Me.chk037MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk037MAX020F010.LinkControls = New String(-1) {}
        Me.chk037MAX020F010.Location = New System.Drawing.Point(319, 67)
        Me.chk037MAX020F010.Name = "chk037MAX020F010"
        Me.chk037MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk037MAX020F010.TabIndex = 0
        Me.chk037MAX020F010.TabStop = False
        Me.chk037MAX020F010.Text = "予定・緊急"
        Me.chk037MAX020F010.UseVisualStyleBackColor = True
        '
        'btn036MAX020F010
        '
        Me.btn036MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn036MAX020F010.Location = New System.Drawing.Point(288, 63)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()

    End Sub
End Class
