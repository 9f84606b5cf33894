Partial Class frmMainParent
  Inherits System.Windows.Forms.Form

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainParent))
    Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem21 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem23 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem24 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem25 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem26 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem27 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem28 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem29 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem30 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem31 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem32 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem33 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem34 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem35 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem36 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem37 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem38 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem39 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem40 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem41 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem42 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem43 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem44 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem45 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem46 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem61 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem60 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem62 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem63 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem64 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem65 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem66 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem67 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem68 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem69 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem70 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem71 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem72 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem73 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem74 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem75 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem76 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem77 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem78 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem79 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem80 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem81 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem82 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem83 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem84 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem85 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem86 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem87 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem88 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance167 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem89 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem90 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance172 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem91 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem92 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance176 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem93 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance178 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraExplorerBarItem94 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.MenuStrip = New System.Windows.Forms.MenuStrip()
    Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
    Me.DatabaseBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.SynchMethodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ActivateLabelPrintingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ActivateLabelPrintingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeactivateLabelPrintingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetBartenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetLabelPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ApplicationConfigurationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.AutoReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.OutputFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ApplicationConfigurationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.MachineConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CustomerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SMTPServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.TestEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ImportDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.MaintenanceWarningNoOfDaysToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ModeFrontEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetAsHQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetDefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetSynchConnectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.IntegrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AxoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.WASPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CleanAssetTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ConfigureScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ExportReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.WarningsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.MaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CheckedOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.BookingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ConsumablesLowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AuditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
    Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeactivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SynchDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ExecuteFileSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.StatusStrip = New System.Windows.Forms.StatusStrip()
    Me.lblRegister = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblIPAddress = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblComputerName = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblSQLServer = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblDBName = New System.Windows.Forms.ToolStripStatusLabel()
    Me.tstlUserName = New System.Windows.Forms.ToolStripStatusLabel()
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
    Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
    Me.dgExport = New Infragistics.Win.UltraWinGrid.UltraGrid()
    Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
    Me.tmrAutomateReport = New System.Windows.Forms.Timer(Me.components)
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.lblMaster = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblHQ = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblLabelPrinting = New System.Windows.Forms.ToolStripStatusLabel()
    Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
    Me.tsResetSync = New System.Windows.Forms.ToolStripStatusLabel()
    Me.tsdbComPortDropDown = New System.Windows.Forms.ToolStripDropDownButton()
    Me.tslSerialSyncStatus = New System.Windows.Forms.ToolStripStatusLabel()
    Me.tslBluetoothSyncStatus = New System.Windows.Forms.ToolStripStatusLabel()
    Me.DesktopAlertTransit = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
    Me.DesktopAlertLocation = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
    Me.MenuStrip.SuspendLayout()
    Me.StatusStrip.SuspendLayout()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dgExport, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.StatusStrip1.SuspendLayout()
    CType(Me.DesktopAlertTransit, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DesktopAlertLocation, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'MenuStrip
    '
    Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.OptionsToolStripMenuItem, Me.WarningsToolStripMenuItem, Me.HelpMenu, Me.SynchDataToolStripMenuItem, Me.ExecuteFileSyncToolStripMenuItem})
    Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip.Name = "MenuStrip"
    Me.MenuStrip.Size = New System.Drawing.Size(1164, 24)
    Me.MenuStrip.TabIndex = 5
    Me.MenuStrip.Text = "MenuStrip"
    '
    'FileMenu
    '
    Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseBackupToolStripMenuItem, Me.ToolStripSeparator1, Me.SynchMethodToolStripMenuItem, Me.ToolStripSeparator2, Me.LogoutToolStripMenuItem, Me.ExitToolStripMenuItem})
    Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
    Me.FileMenu.Name = "FileMenu"
    Me.FileMenu.Size = New System.Drawing.Size(37, 20)
    Me.FileMenu.Text = "&File"
    '
    'DatabaseBackupToolStripMenuItem
    '
    Me.DatabaseBackupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.BackupToolStripMenuItem, Me.RestoreToolStripMenuItem})
    Me.DatabaseBackupToolStripMenuItem.Name = "DatabaseBackupToolStripMenuItem"
    Me.DatabaseBackupToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
    Me.DatabaseBackupToolStripMenuItem.Text = "Database"
    '
    'ConfigurationToolStripMenuItem
    '
    Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
    Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
    Me.ConfigurationToolStripMenuItem.Text = "Configuration"
    '
    'BackupToolStripMenuItem
    '
    Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
    Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
    Me.BackupToolStripMenuItem.Text = "Backup"
    '
    'RestoreToolStripMenuItem
    '
    Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
    Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
    Me.RestoreToolStripMenuItem.Text = "Restore"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(246, 6)
    '
    'SynchMethodToolStripMenuItem
    '
    Me.SynchMethodToolStripMenuItem.Name = "SynchMethodToolStripMenuItem"
    Me.SynchMethodToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
    Me.SynchMethodToolStripMenuItem.Text = "Synchronization via Web Services"
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(246, 6)
    '
    'LogoutToolStripMenuItem
    '
    Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
    Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
    Me.LogoutToolStripMenuItem.Text = "&Logout"
    '
    'ExitToolStripMenuItem
    '
    Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
    Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
    Me.ExitToolStripMenuItem.Text = "E&xit"
    '
    'OptionsToolStripMenuItem
    '
    Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActivateLabelPrintingToolStripMenuItem, Me.ApplicationConfigurationToolStripMenuItem1, Me.ExportReportToolStripMenuItem1})
    Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
    Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
    Me.OptionsToolStripMenuItem.Text = "Options"
    '
    'ActivateLabelPrintingToolStripMenuItem
    '
    Me.ActivateLabelPrintingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActivateLabelPrintingToolStripMenuItem1, Me.DeactivateLabelPrintingToolStripMenuItem, Me.SetBartenderToolStripMenuItem, Me.SetLabelPathToolStripMenuItem})
    Me.ActivateLabelPrintingToolStripMenuItem.Name = "ActivateLabelPrintingToolStripMenuItem"
    Me.ActivateLabelPrintingToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
    Me.ActivateLabelPrintingToolStripMenuItem.Text = "Label Printing"
    '
    'ActivateLabelPrintingToolStripMenuItem1
    '
    Me.ActivateLabelPrintingToolStripMenuItem1.Name = "ActivateLabelPrintingToolStripMenuItem1"
    Me.ActivateLabelPrintingToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
    Me.ActivateLabelPrintingToolStripMenuItem1.Text = "Activate Label Printing"
    '
    'DeactivateLabelPrintingToolStripMenuItem
    '
    Me.DeactivateLabelPrintingToolStripMenuItem.Name = "DeactivateLabelPrintingToolStripMenuItem"
    Me.DeactivateLabelPrintingToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
    Me.DeactivateLabelPrintingToolStripMenuItem.Text = "Deactivate Label Printing"
    '
    'SetBartenderToolStripMenuItem
    '
    Me.SetBartenderToolStripMenuItem.Name = "SetBartenderToolStripMenuItem"
    Me.SetBartenderToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
    Me.SetBartenderToolStripMenuItem.Text = "Set Bartender Path"
    '
    'SetLabelPathToolStripMenuItem
    '
    Me.SetLabelPathToolStripMenuItem.Name = "SetLabelPathToolStripMenuItem"
    Me.SetLabelPathToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
    Me.SetLabelPathToolStripMenuItem.Text = "Set Label Path"
    '
    'ApplicationConfigurationToolStripMenuItem1
    '
    Me.ApplicationConfigurationToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoReportToolStripMenuItem, Me.ApplicationConfigurationsToolStripMenuItem, Me.MachineConfigurationToolStripMenuItem, Me.CustomerToolStripMenuItem1, Me.EmailToolStripMenuItem, Me.ImportDataToolStripMenuItem1, Me.MaintenanceWarningNoOfDaysToolStripMenuItem1, Me.ModeFrontEndToolStripMenuItem, Me.ReportLogoToolStripMenuItem, Me.SetAsHQToolStripMenuItem, Me.SetDefaultsToolStripMenuItem, Me.SetMasterToolStripMenuItem, Me.SetSynchConnectionsToolStripMenuItem, Me.IntegrationToolStripMenuItem, Me.CleanAssetTypeToolStripMenuItem, Me.ConfigureScannerToolStripMenuItem})
    Me.ApplicationConfigurationToolStripMenuItem1.Name = "ApplicationConfigurationToolStripMenuItem1"
    Me.ApplicationConfigurationToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
    Me.ApplicationConfigurationToolStripMenuItem1.Text = "Configurations"
    '
    'AutoReportToolStripMenuItem
    '
    Me.AutoReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OutputFolderToolStripMenuItem})
    Me.AutoReportToolStripMenuItem.Name = "AutoReportToolStripMenuItem"
    Me.AutoReportToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.AutoReportToolStripMenuItem.Text = "Auto Report"
    '
    'OutputFolderToolStripMenuItem
    '
    Me.OutputFolderToolStripMenuItem.Name = "OutputFolderToolStripMenuItem"
    Me.OutputFolderToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
    Me.OutputFolderToolStripMenuItem.Text = "Output Folder"
    '
    'ApplicationConfigurationsToolStripMenuItem
    '
    Me.ApplicationConfigurationsToolStripMenuItem.Name = "ApplicationConfigurationsToolStripMenuItem"
    Me.ApplicationConfigurationsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ApplicationConfigurationsToolStripMenuItem.Text = "Configurations - Application "
    '
    'MachineConfigurationToolStripMenuItem
    '
    Me.MachineConfigurationToolStripMenuItem.Name = "MachineConfigurationToolStripMenuItem"
    Me.MachineConfigurationToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.MachineConfigurationToolStripMenuItem.Text = "Configurations - Machine "
    Me.MachineConfigurationToolStripMenuItem.Visible = False
    '
    'CustomerToolStripMenuItem1
    '
    Me.CustomerToolStripMenuItem1.Name = "CustomerToolStripMenuItem1"
    Me.CustomerToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
    Me.CustomerToolStripMenuItem1.Text = "Customer"
    '
    'EmailToolStripMenuItem
    '
    Me.EmailToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SMTPServerToolStripMenuItem, Me.TestEmailToolStripMenuItem})
    Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
    Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.EmailToolStripMenuItem.Text = "Email"
    '
    'SMTPServerToolStripMenuItem
    '
    Me.SMTPServerToolStripMenuItem.Name = "SMTPServerToolStripMenuItem"
    Me.SMTPServerToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
    Me.SMTPServerToolStripMenuItem.Text = "Configurations"
    '
    'TestEmailToolStripMenuItem
    '
    Me.TestEmailToolStripMenuItem.Name = "TestEmailToolStripMenuItem"
    Me.TestEmailToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
    Me.TestEmailToolStripMenuItem.Text = "Test Email"
    '
    'ImportDataToolStripMenuItem1
    '
    Me.ImportDataToolStripMenuItem1.Name = "ImportDataToolStripMenuItem1"
    Me.ImportDataToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
    Me.ImportDataToolStripMenuItem1.Text = "Import Data"
    Me.ImportDataToolStripMenuItem1.Visible = False
    '
    'MaintenanceWarningNoOfDaysToolStripMenuItem1
    '
    Me.MaintenanceWarningNoOfDaysToolStripMenuItem1.Name = "MaintenanceWarningNoOfDaysToolStripMenuItem1"
    Me.MaintenanceWarningNoOfDaysToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
    Me.MaintenanceWarningNoOfDaysToolStripMenuItem1.Text = "Maintenance Warning No. of days"
    '
    'ModeFrontEndToolStripMenuItem
    '
    Me.ModeFrontEndToolStripMenuItem.Name = "ModeFrontEndToolStripMenuItem"
    Me.ModeFrontEndToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ModeFrontEndToolStripMenuItem.Text = "Mode Front End"
    '
    'ReportLogoToolStripMenuItem
    '
    Me.ReportLogoToolStripMenuItem.Name = "ReportLogoToolStripMenuItem"
    Me.ReportLogoToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ReportLogoToolStripMenuItem.Text = "Report Logo"
    '
    'SetAsHQToolStripMenuItem
    '
    Me.SetAsHQToolStripMenuItem.Name = "SetAsHQToolStripMenuItem"
    Me.SetAsHQToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.SetAsHQToolStripMenuItem.Text = "Set As HQ"
    '
    'SetDefaultsToolStripMenuItem
    '
    Me.SetDefaultsToolStripMenuItem.Name = "SetDefaultsToolStripMenuItem"
    Me.SetDefaultsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.SetDefaultsToolStripMenuItem.Text = "Set Defaults"
    '
    'SetMasterToolStripMenuItem
    '
    Me.SetMasterToolStripMenuItem.Name = "SetMasterToolStripMenuItem"
    Me.SetMasterToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.SetMasterToolStripMenuItem.Text = "Set Master"
    '
    'SetSynchConnectionsToolStripMenuItem
    '
    Me.SetSynchConnectionsToolStripMenuItem.Name = "SetSynchConnectionsToolStripMenuItem"
    Me.SetSynchConnectionsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.SetSynchConnectionsToolStripMenuItem.Text = "Set Synch"
    '
    'IntegrationToolStripMenuItem
    '
    Me.IntegrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AxoToolStripMenuItem, Me.WASPToolStripMenuItem})
    Me.IntegrationToolStripMenuItem.Name = "IntegrationToolStripMenuItem"
    Me.IntegrationToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.IntegrationToolStripMenuItem.Text = "Integration "
    '
    'AxoToolStripMenuItem
    '
    Me.AxoToolStripMenuItem.Name = "AxoToolStripMenuItem"
    Me.AxoToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
    Me.AxoToolStripMenuItem.Text = "Exo"
    '
    'WASPToolStripMenuItem
    '
    Me.WASPToolStripMenuItem.Name = "WASPToolStripMenuItem"
    Me.WASPToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
    Me.WASPToolStripMenuItem.Text = "WASP"
    '
    'CleanAssetTypeToolStripMenuItem
    '
    Me.CleanAssetTypeToolStripMenuItem.Name = "CleanAssetTypeToolStripMenuItem"
    Me.CleanAssetTypeToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.CleanAssetTypeToolStripMenuItem.Text = "Clean Asset Type"
    Me.CleanAssetTypeToolStripMenuItem.Visible = False
    '
    'ConfigureScannerToolStripMenuItem
    '
    Me.ConfigureScannerToolStripMenuItem.Name = "ConfigureScannerToolStripMenuItem"
    Me.ConfigureScannerToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ConfigureScannerToolStripMenuItem.Text = "Configure Scanner"
    '
    'ExportReportToolStripMenuItem1
    '
    Me.ExportReportToolStripMenuItem1.Name = "ExportReportToolStripMenuItem1"
    Me.ExportReportToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
    Me.ExportReportToolStripMenuItem1.Text = "Export Report"
    '
    'WarningsToolStripMenuItem
    '
    Me.WarningsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaintenanceToolStripMenuItem, Me.CheckedOutToolStripMenuItem, Me.BookingToolStripMenuItem, Me.ConsumablesLowToolStripMenuItem, Me.AuditToolStripMenuItem})
    Me.WarningsToolStripMenuItem.Name = "WarningsToolStripMenuItem"
    Me.WarningsToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
    Me.WarningsToolStripMenuItem.Text = "Warnings"
    '
    'MaintenanceToolStripMenuItem
    '
    Me.MaintenanceToolStripMenuItem.Name = "MaintenanceToolStripMenuItem"
    Me.MaintenanceToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.MaintenanceToolStripMenuItem.Text = "Maintenance"
    '
    'CheckedOutToolStripMenuItem
    '
    Me.CheckedOutToolStripMenuItem.Name = "CheckedOutToolStripMenuItem"
    Me.CheckedOutToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.CheckedOutToolStripMenuItem.Text = "Checked Out"
    '
    'BookingToolStripMenuItem
    '
    Me.BookingToolStripMenuItem.Name = "BookingToolStripMenuItem"
    Me.BookingToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.BookingToolStripMenuItem.Text = "Booking"
    '
    'ConsumablesLowToolStripMenuItem
    '
    Me.ConsumablesLowToolStripMenuItem.Name = "ConsumablesLowToolStripMenuItem"
    Me.ConsumablesLowToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.ConsumablesLowToolStripMenuItem.Text = "Consumables Low"
    '
    'AuditToolStripMenuItem
    '
    Me.AuditToolStripMenuItem.Name = "AuditToolStripMenuItem"
    Me.AuditToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.AuditToolStripMenuItem.Text = "Audit"
    '
    'HelpMenu
    '
    Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.DeactivateToolStripMenuItem})
    Me.HelpMenu.Name = "HelpMenu"
    Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
    Me.HelpMenu.Text = "&Help"
    '
    'AboutToolStripMenuItem
    '
    Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
    Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.AboutToolStripMenuItem.Text = "&About ..."
    '
    'CheckForUpdatesToolStripMenuItem
    '
    Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
    Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
    '
    'DeactivateToolStripMenuItem
    '
    Me.DeactivateToolStripMenuItem.Name = "DeactivateToolStripMenuItem"
    Me.DeactivateToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    Me.DeactivateToolStripMenuItem.Text = "Deactivate"
    Me.DeactivateToolStripMenuItem.Visible = False
    '
    'SynchDataToolStripMenuItem
    '
    Me.SynchDataToolStripMenuItem.Name = "SynchDataToolStripMenuItem"
    Me.SynchDataToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
    Me.SynchDataToolStripMenuItem.Text = "&Synch Data"
    '
    'ExecuteFileSyncToolStripMenuItem
    '
    Me.ExecuteFileSyncToolStripMenuItem.Name = "ExecuteFileSyncToolStripMenuItem"
    Me.ExecuteFileSyncToolStripMenuItem.Size = New System.Drawing.Size(109, 20)
    Me.ExecuteFileSyncToolStripMenuItem.Text = "Execute File Sync"
    '
    'StatusStrip
    '
    Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRegister, Me.lblIPAddress, Me.lblComputerName, Me.lblSQLServer, Me.lblDBName, Me.tstlUserName})
    Me.StatusStrip.Location = New System.Drawing.Point(0, 572)
    Me.StatusStrip.Name = "StatusStrip"
    Me.StatusStrip.Size = New System.Drawing.Size(1164, 30)
    Me.StatusStrip.TabIndex = 7
    Me.StatusStrip.Text = "StatusStrip"
    '
    'lblRegister
    '
    Me.lblRegister.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblRegister.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblRegister.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblRegister.Name = "lblRegister"
    Me.lblRegister.Size = New System.Drawing.Size(71, 25)
    Me.lblRegister.Text = "Register"
    '
    'lblIPAddress
    '
    Me.lblIPAddress.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblIPAddress.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblIPAddress.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIPAddress.Name = "lblIPAddress"
    Me.lblIPAddress.Size = New System.Drawing.Size(87, 25)
    Me.lblIPAddress.Text = "IP Address"
    '
    'lblComputerName
    '
    Me.lblComputerName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblComputerName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblComputerName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblComputerName.Name = "lblComputerName"
    Me.lblComputerName.Size = New System.Drawing.Size(130, 25)
    Me.lblComputerName.Text = "Computer Name"
    '
    'lblSQLServer
    '
    Me.lblSQLServer.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblSQLServer.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblSQLServer.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSQLServer.Name = "lblSQLServer"
    Me.lblSQLServer.Size = New System.Drawing.Size(92, 25)
    Me.lblSQLServer.Text = "SQL Server"
    '
    'lblDBName
    '
    Me.lblDBName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblDBName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblDBName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDBName.Name = "lblDBName"
    Me.lblDBName.Size = New System.Drawing.Size(80, 25)
    Me.lblDBName.Text = "DB Name"
    '
    'tstlUserName
    '
    Me.tstlUserName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.tstlUserName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.tstlUserName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tstlUserName.Name = "tstlUserName"
    Me.tstlUserName.Size = New System.Drawing.Size(85, 25)
    Me.tstlUserName.Text = "Username"
    '
    'SplitContainer1
    '
    Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
    Me.SplitContainer1.Name = "SplitContainer1"
    '
    'SplitContainer1.Panel1
    '
    Me.SplitContainer1.Panel1.Controls.Add(Me.UltraExplorerBar1)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.BackgroundImage = Global.My.Resources.Resources.Blank
    Me.SplitContainer1.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.SplitContainer1.Panel2.Controls.Add(Me.dgExport)
    Me.SplitContainer1.Size = New System.Drawing.Size(1164, 515)
    Me.SplitContainer1.SplitterDistance = 149
    Me.SplitContainer1.TabIndex = 9
    '
    'UltraExplorerBar1
    '
    Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
    UltraExplorerBarItem2.Key = "List Assets"
    Appearance2.BorderColor = System.Drawing.Color.Red
    Appearance2.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem2.Settings.AppearancesLarge.ActiveAppearance = Appearance2
    Appearance3.Image = Global.My.Resources.Resources.AssetList
    UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = Appearance3
    UltraExplorerBarItem2.Text = "Assets/Consumables"
    UltraExplorerBarItem14.Key = "Move"
    Appearance34.BorderColor = System.Drawing.Color.Red
    Appearance34.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem14.Settings.AppearancesLarge.ActiveAppearance = Appearance34
    Appearance35.Image = Global.My.Resources.Resources.AssetMove
    UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance35
    UltraExplorerBarItem14.Text = "Move"
    UltraExplorerBarItem16.Key = "Check Out"
    Appearance36.BorderColor = System.Drawing.Color.Red
    Appearance36.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem16.Settings.AppearancesLarge.ActiveAppearance = Appearance36
    Appearance37.Image = Global.My.Resources.Resources.AssetOut
    UltraExplorerBarItem16.Settings.AppearancesLarge.Appearance = Appearance37
    UltraExplorerBarItem16.Text = "Check Out/Remove"
    UltraExplorerBarItem1.Key = "Check In"
    Appearance1.BorderColor = System.Drawing.Color.Red
    Appearance1.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem1.Settings.AppearancesLarge.ActiveAppearance = Appearance1
    Appearance19.Image = Global.My.Resources.Resources.AssetIn
    UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = Appearance19
    UltraExplorerBarItem1.Text = "Check In/Restock"
    UltraExplorerBarItem3.Key = "Audit"
    Appearance4.BorderColor = System.Drawing.Color.Red
    Appearance4.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem3.Settings.AppearancesLarge.ActiveAppearance = Appearance4
    Appearance20.Image = Global.My.Resources.Resources.AssetAudit
    UltraExplorerBarItem3.Settings.AppearancesLarge.Appearance = Appearance20
    UltraExplorerBarItem3.Text = "Audit"
    UltraExplorerBarItem5.Key = "Dispose"
    Appearance5.BorderColor = System.Drawing.Color.Red
    Appearance5.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem5.Settings.AppearancesLarge.ActiveAppearance = Appearance5
    Appearance27.Image = Global.My.Resources.Resources.AssetDispose
    UltraExplorerBarItem5.Settings.AppearancesLarge.Appearance = Appearance27
    UltraExplorerBarItem5.Text = "Dispose"
    UltraExplorerBarItem6.Key = "Maintenance Entry"
    Appearance6.BorderColor = System.Drawing.Color.Red
    Appearance6.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem6.Settings.AppearancesLarge.ActiveAppearance = Appearance6
    Appearance24.Image = Global.My.Resources.Resources.AssetMaintenance
    UltraExplorerBarItem6.Settings.AppearancesLarge.Appearance = Appearance24
    UltraExplorerBarItem6.Text = "Maintenance Entry"
    UltraExplorerBarItem7.Key = "Search"
    Appearance7.BorderColor = System.Drawing.Color.Red
    Appearance7.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem7.Settings.AppearancesLarge.ActiveAppearance = Appearance7
    Appearance28.Image = Global.My.Resources.Resources.AssetSearch
    UltraExplorerBarItem7.Settings.AppearancesLarge.Appearance = Appearance28
    UltraExplorerBarItem7.Text = "Search"
    UltraExplorerBarItem7.Visible = False
    UltraExplorerBarItem8.Key = "Schedule Booking"
    Appearance8.BorderColor = System.Drawing.Color.Red
    Appearance8.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem8.Settings.AppearancesLarge.ActiveAppearance = Appearance8
    Appearance31.Image = CType(resources.GetObject("Appearance18.Image"), Object)
    UltraExplorerBarItem8.Settings.AppearancesLarge.Appearance = Appearance31
    UltraExplorerBarItem8.Text = "Schedule Booking"
    UltraExplorerBarItem9.Key = "Return"
    Appearance9.BorderColor = System.Drawing.Color.Red
    Appearance9.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem9.Settings.AppearancesLarge.ActiveAppearance = Appearance9
    Appearance30.Image = Global.My.Resources.Resources.AssetReturn
    UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance30
    UltraExplorerBarItem9.Text = "Return"
    UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem2, UltraExplorerBarItem14, UltraExplorerBarItem16, UltraExplorerBarItem1, UltraExplorerBarItem3, UltraExplorerBarItem5, UltraExplorerBarItem6, UltraExplorerBarItem7, UltraExplorerBarItem8, UltraExplorerBarItem9})
    UltraExplorerBarGroup2.Key = "Asset System"
    UltraExplorerBarGroup2.Text = "Assets/Consumables"
    UltraExplorerBarItem10.Key = "Check Out Summary Report"
    Appearance10.BorderColor = System.Drawing.Color.Red
    Appearance10.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem10.Settings.AppearancesLarge.ActiveAppearance = Appearance10
    Appearance11.Image = Global.My.Resources.Resources.ReportOut
    UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = Appearance11
    UltraExplorerBarItem10.Text = "Check Out Summary Report"
    UltraExplorerBarItem10.Visible = False
    UltraExplorerBarItem11.Key = "Job Cost"
    Appearance12.BorderColor = System.Drawing.Color.Red
    Appearance12.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem11.Settings.AppearancesLarge.ActiveAppearance = Appearance12
    Appearance13.Image = Global.My.Resources.Resources.UserReportOut
    UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance13
    UltraExplorerBarItem11.Text = "Job Cost"
    UltraExplorerBarItem12.Key = "Daily Summary Report"
    Appearance14.BorderColor = System.Drawing.Color.Red
    Appearance14.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem12.Settings.AppearancesLarge.ActiveAppearance = Appearance14
    Appearance15.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance15
    UltraExplorerBarItem12.Text = "Daily Summary Report"
    UltraExplorerBarItem15.Key = "Outstanding Report"
    Appearance16.BorderColor = System.Drawing.Color.Red
    Appearance16.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem15.Settings.AppearancesLarge.ActiveAppearance = Appearance16
    Appearance17.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance17
    UltraExplorerBarItem15.Text = "Outstanding Report"
    UltraExplorerBarItem17.Key = "Asset Checked Out"
    Appearance18.BorderColor = System.Drawing.Color.Red
    Appearance18.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem17.Settings.AppearancesLarge.ActiveAppearance = Appearance18
    Appearance21.Image = Global.My.Resources.Resources.ReportOut
    UltraExplorerBarItem17.Settings.AppearancesLarge.Appearance = Appearance21
    UltraExplorerBarItem17.Text = "Asset Checked Out"
    UltraExplorerBarItem18.Key = "Consumable Usage"
    Appearance22.BorderColor = System.Drawing.Color.Red
    Appearance22.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem18.Settings.AppearancesLarge.ActiveAppearance = Appearance22
    Appearance23.Image = Global.My.Resources.Resources.ReportAudit
    UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance23
    UltraExplorerBarItem18.Text = "Consumable Usage"
    UltraExplorerBarItem19.Key = "None Usage Report"
    Appearance25.BorderColor = System.Drawing.Color.Red
    Appearance25.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem19.Settings.AppearancesLarge.ActiveAppearance = Appearance25
    Appearance26.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem19.Settings.AppearancesLarge.Appearance = Appearance26
    UltraExplorerBarItem19.Text = "None Usage Report"
    UltraExplorerBarItem20.Key = "Daily Scan Out Frequency"
    Appearance29.BorderColor = System.Drawing.Color.Red
    Appearance29.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem20.Settings.AppearancesLarge.ActiveAppearance = Appearance29
    Appearance32.Image = Global.My.Resources.Resources.ReportUser
    UltraExplorerBarItem20.Settings.AppearancesLarge.Appearance = Appearance32
    UltraExplorerBarItem20.Text = "Daily Scan Out Frequency"
    UltraExplorerBarItem21.Key = "Asset Checked In"
    Appearance38.BorderColor = System.Drawing.Color.Red
    Appearance38.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem21.Settings.AppearancesLarge.ActiveAppearance = Appearance38
    Appearance39.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem21.Settings.AppearancesLarge.Appearance = Appearance39
    UltraExplorerBarItem21.Text = "Asset Checked In"
    UltraExplorerBarItem22.Key = "Fuel Transaction"
    Appearance40.BorderColor = System.Drawing.Color.Red
    Appearance40.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem22.Settings.AppearancesLarge.ActiveAppearance = Appearance40
    Appearance41.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem22.Settings.AppearancesLarge.Appearance = Appearance41
    UltraExplorerBarItem22.Text = "Fuel Transaction"
    UltraExplorerBarItem23.Key = "Consumable Report"
    Appearance42.BorderColor = System.Drawing.Color.Red
    Appearance42.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem23.Settings.AppearancesLarge.ActiveAppearance = Appearance42
    Appearance43.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem23.Settings.AppearancesLarge.Appearance = Appearance43
    UltraExplorerBarItem23.Text = "Consumable Report"
    UltraExplorerBarItem24.Key = "Transaction Consumable Report"
    Appearance45.BorderColor = System.Drawing.Color.Red
    Appearance45.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem24.Settings.AppearancesLarge.ActiveAppearance = Appearance45
    Appearance46.Image = Global.My.Resources.Resources.ReportAudit
    UltraExplorerBarItem24.Settings.AppearancesLarge.Appearance = Appearance46
    UltraExplorerBarItem24.Text = "Transaction Consumable Report"
    UltraExplorerBarItem25.Key = "Transaction Consumable Summary Report"
    Appearance48.BorderColor = System.Drawing.Color.Red
    Appearance48.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem25.Settings.AppearancesLarge.ActiveAppearance = Appearance48
    Appearance49.Image = Global.My.Resources.Resources.ReportAudit
    UltraExplorerBarItem25.Settings.AppearancesLarge.Appearance = Appearance49
    UltraExplorerBarItem25.Text = "Transaction Consumable Summary Report"
    UltraExplorerBarItem26.Key = "Check Out Customer Report"
    Appearance68.BorderColor = System.Drawing.Color.Red
    Appearance68.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem26.Settings.AppearancesLarge.ActiveAppearance = Appearance68
    Appearance69.Image = Global.My.Resources.Resources.ReportOut
    UltraExplorerBarItem26.Settings.AppearancesLarge.Appearance = Appearance69
    UltraExplorerBarItem26.Text = "Check Out Customer Report"
    UltraExplorerBarItem27.Key = "Check Out Employee Report"
    Appearance47.BorderColor = System.Drawing.Color.Red
    Appearance47.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem27.Settings.AppearancesLarge.ActiveAppearance = Appearance47
    Appearance112.Image = Global.My.Resources.Resources.ReportOut
    UltraExplorerBarItem27.Settings.AppearancesLarge.Appearance = Appearance112
    UltraExplorerBarItem27.Text = "Check Out Employee Report"
    UltraExplorerBarItem28.Key = "Asset Report"
    Appearance33.BorderColor = System.Drawing.Color.Red
    Appearance33.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem28.Settings.AppearancesLarge.ActiveAppearance = Appearance33
    Appearance108.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem28.Settings.AppearancesLarge.Appearance = Appearance108
    UltraExplorerBarItem28.Text = "Asset Report"
    UltraExplorerBarItem29.Key = "Customers Report"
    Appearance44.BorderColor = System.Drawing.Color.Red
    Appearance44.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem29.Settings.AppearancesLarge.ActiveAppearance = Appearance44
    Appearance70.Image = Global.My.Resources.Resources.ReportUser
    UltraExplorerBarItem29.Settings.AppearancesLarge.Appearance = Appearance70
    UltraExplorerBarItem29.Text = "Customers Report"
    UltraExplorerBarItem30.Key = "Employee Report"
    Appearance52.BorderColor = System.Drawing.Color.Red
    Appearance52.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem30.Settings.AppearancesLarge.ActiveAppearance = Appearance52
    Appearance57.Image = Global.My.Resources.Resources.ReportUser
    UltraExplorerBarItem30.Settings.AppearancesLarge.Appearance = Appearance57
    UltraExplorerBarItem30.Text = "Employee Report"
    UltraExplorerBarItem31.Key = "Asset Type Report"
    Appearance53.BorderColor = System.Drawing.Color.Red
    Appearance53.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem31.Settings.AppearancesLarge.ActiveAppearance = Appearance53
    Appearance56.Image = Global.My.Resources.Resources.ReportType
    UltraExplorerBarItem31.Settings.AppearancesLarge.Appearance = Appearance56
    UltraExplorerBarItem31.Text = "Asset Type Report"
    UltraExplorerBarItem32.Key = "Audit Report"
    Appearance64.BorderColor = System.Drawing.Color.Red
    Appearance64.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem32.Settings.AppearancesLarge.ActiveAppearance = Appearance64
    Appearance65.Image = Global.My.Resources.Resources.ReportAudit
    UltraExplorerBarItem32.Settings.AppearancesLarge.Appearance = Appearance65
    UltraExplorerBarItem32.Text = "Audit Report"
    UltraExplorerBarItem33.Key = "Disposal Report"
    Appearance60.BorderColor = System.Drawing.Color.Red
    Appearance60.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem33.Settings.AppearancesLarge.ActiveAppearance = Appearance60
    Appearance61.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem33.Settings.AppearancesLarge.Appearance = Appearance61
    UltraExplorerBarItem33.Text = "Disposal Report"
    UltraExplorerBarItem34.Key = "Location Report"
    Appearance58.BorderColor = System.Drawing.Color.Red
    Appearance58.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem34.Settings.AppearancesLarge.ActiveAppearance = Appearance58
    Appearance63.Image = Global.My.Resources.Resources.ReportLocation
    UltraExplorerBarItem34.Settings.AppearancesLarge.Appearance = Appearance63
    UltraExplorerBarItem34.Text = "Location Report"
    UltraExplorerBarItem35.Key = "Maintenance Report"
    Appearance54.BorderColor = System.Drawing.Color.Red
    Appearance54.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem35.Settings.AppearancesLarge.ActiveAppearance = Appearance54
    Appearance73.Image = Global.My.Resources.Resources.ReportMaintenance
    UltraExplorerBarItem35.Settings.AppearancesLarge.Appearance = Appearance73
    UltraExplorerBarItem35.Text = "Maintenance Report"
    UltraExplorerBarItem36.Key = "Bookings Report"
    Appearance59.BorderColor = System.Drawing.Color.Red
    Appearance59.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem36.Settings.AppearancesLarge.ActiveAppearance = Appearance59
    Appearance62.Image = CType(resources.GetObject("Appearance68.Image"), Object)
    UltraExplorerBarItem36.Settings.AppearancesLarge.Appearance = Appearance62
    UltraExplorerBarItem36.Text = "Bookings Report"
    UltraExplorerBarItem37.Key = "Temp Asset"
    Appearance55.BorderColor = System.Drawing.Color.Red
    Appearance55.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem37.Settings.AppearancesLarge.ActiveAppearance = Appearance55
    Appearance72.Image = Global.My.Resources.Resources.ReportType
    UltraExplorerBarItem37.Settings.AppearancesLarge.Appearance = Appearance72
    UltraExplorerBarItem37.Text = "Temp Asset"
    UltraExplorerBarItem38.Key = "Stocktake Report"
    Appearance66.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem38.Settings.AppearancesLarge.Appearance = Appearance66
    UltraExplorerBarItem38.Text = "Stocktake Report"
    UltraExplorerBarItem39.Key = "Re-Order Report"
    Appearance67.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem39.Settings.AppearancesLarge.Appearance = Appearance67
    UltraExplorerBarItem39.Text = "Re-Order Report"
    UltraExplorerBarItem39.Visible = False
    UltraExplorerBarItem40.Key = "Backorder Report"
    Appearance74.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem40.Settings.AppearancesLarge.Appearance = Appearance74
    UltraExplorerBarItem40.Text = "Backorder Report"
    UltraExplorerBarItem40.Visible = False
    UltraExplorerBarItem41.Key = "Put-Away Report"
    Appearance75.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem41.Settings.AppearancesLarge.Appearance = Appearance75
    UltraExplorerBarItem41.Text = "Put-Away Report"
    UltraExplorerBarItem41.Visible = False
    UltraExplorerBarItem42.Key = "Check Out Report"
    Appearance76.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem42.Settings.AppearancesLarge.Appearance = Appearance76
    UltraExplorerBarItem42.Text = "Check Out Report"
    UltraExplorerBarItem42.Visible = False
    UltraExplorerBarItem43.Key = "Check In Report"
    Appearance77.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem43.Settings.AppearancesLarge.Appearance = Appearance77
    UltraExplorerBarItem43.Text = "Check In Report"
    UltraExplorerBarItem43.Visible = False
    UltraExplorerBarItem44.Key = "Issue Parts Report"
    Appearance78.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem44.Settings.AppearancesLarge.Appearance = Appearance78
    UltraExplorerBarItem44.Text = "Issue Parts Report"
    UltraExplorerBarItem44.Visible = False
    UltraExplorerBarItem45.Key = "Min Report"
    Appearance80.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem45.Settings.AppearancesLarge.Appearance = Appearance80
    UltraExplorerBarItem45.Text = "Min Report"
    UltraExplorerBarItem45.Visible = False
    UltraExplorerBarItem46.Key = "Audit Report"
    Appearance82.Image = Global.My.Resources.Resources.ReportAsset
    UltraExplorerBarItem46.Settings.AppearancesLarge.Appearance = Appearance82
    UltraExplorerBarItem46.Text = "Audit Report"
    UltraExplorerBarItem46.Visible = False
    UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem10, UltraExplorerBarItem11, UltraExplorerBarItem12, UltraExplorerBarItem15, UltraExplorerBarItem17, UltraExplorerBarItem18, UltraExplorerBarItem19, UltraExplorerBarItem20, UltraExplorerBarItem21, UltraExplorerBarItem22, UltraExplorerBarItem23, UltraExplorerBarItem24, UltraExplorerBarItem25, UltraExplorerBarItem26, UltraExplorerBarItem27, UltraExplorerBarItem28, UltraExplorerBarItem29, UltraExplorerBarItem30, UltraExplorerBarItem31, UltraExplorerBarItem32, UltraExplorerBarItem33, UltraExplorerBarItem34, UltraExplorerBarItem35, UltraExplorerBarItem36, UltraExplorerBarItem37, UltraExplorerBarItem38, UltraExplorerBarItem39, UltraExplorerBarItem40, UltraExplorerBarItem41, UltraExplorerBarItem42, UltraExplorerBarItem43, UltraExplorerBarItem44, UltraExplorerBarItem45, UltraExplorerBarItem46})
    UltraExplorerBarGroup3.Key = "Reports"
    UltraExplorerBarGroup3.Text = "Reports"
    UltraExplorerBarItem4.Key = "Device Connect"
    Appearance79.BorderColor = System.Drawing.Color.Red
    Appearance79.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem4.Settings.AppearancesLarge.ActiveAppearance = Appearance79
    Appearance81.Image = Global.My.Resources.Resources.PDA
    UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = Appearance81
    UltraExplorerBarItem4.Text = "Device Connect"
    UltraExplorerBarItem13.Key = "Confirm From Mobile"
    Appearance50.BorderColor = System.Drawing.Color.Red
    Appearance50.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem13.Settings.AppearancesLarge.ActiveAppearance = Appearance50
    Appearance51.Image = Global.My.Resources.Resources.SyncOk
    UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance51
    UltraExplorerBarItem13.Text = "Confirm From Mobile"
    UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem4, UltraExplorerBarItem13})
    UltraExplorerBarGroup4.Key = "Mobility"
    UltraExplorerBarGroup4.Text = "Mobility"
    UltraExplorerBarItem61.Key = "Database Management"
    Appearance71.BorderColor = System.Drawing.Color.Red
    Appearance71.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem61.Settings.AppearancesLarge.ActiveAppearance = Appearance71
    UltraExplorerBarItem61.Text = "Database Management"
    UltraExplorerBarItem61.Visible = False
    UltraExplorerBarItem60.Key = "Security"
    Appearance119.BorderColor = System.Drawing.Color.Red
    Appearance119.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem60.Settings.AppearancesLarge.ActiveAppearance = Appearance119
    UltraExplorerBarItem60.Text = "Security"
    UltraExplorerBarItem60.Visible = False
    UltraExplorerBarItem62.Key = "Options"
    Appearance120.BorderColor = System.Drawing.Color.Red
    Appearance120.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem62.Settings.AppearancesLarge.ActiveAppearance = Appearance120
    Appearance121.Image = Global.My.Resources.Resources.Options
    UltraExplorerBarItem62.Settings.AppearancesLarge.Appearance = Appearance121
    UltraExplorerBarItem62.Text = "Options"
    UltraExplorerBarItem62.Visible = False
    UltraExplorerBarItem63.Key = "Configurations"
    Appearance122.BorderColor = System.Drawing.Color.Red
    Appearance122.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem63.Settings.AppearancesLarge.ActiveAppearance = Appearance122
    Appearance123.Image = Global.My.Resources.Resources.Settings
    UltraExplorerBarItem63.Settings.AppearancesLarge.Appearance = Appearance123
    UltraExplorerBarItem63.Text = "Configurations"
    UltraExplorerBarItem64.Key = "Users"
    Appearance124.BorderColor = System.Drawing.Color.Red
    Appearance124.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem64.Settings.AppearancesLarge.ActiveAppearance = Appearance124
    Appearance125.Image = Global.My.Resources.Resources.Users
    UltraExplorerBarItem64.Settings.AppearancesLarge.Appearance = Appearance125
    UltraExplorerBarItem64.Text = "Users"
    UltraExplorerBarItem65.Key = "User Defined"
    Appearance126.BorderColor = System.Drawing.Color.Red
    Appearance126.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem65.Settings.AppearancesLarge.ActiveAppearance = Appearance126
    Appearance127.Image = Global.My.Resources.Resources.SelectSearch
    UltraExplorerBarItem65.Settings.AppearancesLarge.Appearance = Appearance127
    UltraExplorerBarItem65.Text = "User Defined"
    UltraExplorerBarItem65.Visible = False
    UltraExplorerBarItem66.Key = "File Share"
    Appearance128.BorderColor = System.Drawing.Color.Red
    Appearance128.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem66.Settings.AppearancesLarge.ActiveAppearance = Appearance128
    Appearance129.Image = Global.My.Resources.Resources.Default1
    UltraExplorerBarItem66.Settings.AppearancesLarge.Appearance = Appearance129
    UltraExplorerBarItem66.Text = "File Share"
    UltraExplorerBarItem66.Visible = False
    UltraExplorerBarItem67.Key = "Serial Port"
    Appearance130.BorderColor = System.Drawing.Color.Red
    Appearance130.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem67.Settings.AppearancesLarge.ActiveAppearance = Appearance130
    Appearance131.Image = Global.My.Resources.Resources.SerialPort
    UltraExplorerBarItem67.Settings.AppearancesLarge.Appearance = Appearance131
    UltraExplorerBarItem67.Text = "Serial Port"
    UltraExplorerBarItem67.Visible = False
    UltraExplorerBarItem68.Key = "Import"
    Appearance132.BorderColor = System.Drawing.Color.Red
    Appearance132.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem68.Settings.AppearancesLarge.ActiveAppearance = Appearance132
    Appearance133.Image = Global.My.Resources.Resources.ImportExport
    UltraExplorerBarItem68.Settings.AppearancesLarge.Appearance = Appearance133
    UltraExplorerBarItem68.Text = "Import"
    UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem61, UltraExplorerBarItem60, UltraExplorerBarItem62, UltraExplorerBarItem63, UltraExplorerBarItem64, UltraExplorerBarItem65, UltraExplorerBarItem66, UltraExplorerBarItem67, UltraExplorerBarItem68})
    UltraExplorerBarGroup5.Key = "Administration"
    UltraExplorerBarGroup5.Text = "Administration"
    UltraExplorerBarItem69.Key = "Privileges"
    Appearance134.BorderColor = System.Drawing.Color.Red
    Appearance134.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem69.Settings.AppearancesLarge.ActiveAppearance = Appearance134
    Appearance135.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem69.Settings.AppearancesLarge.Appearance = Appearance135
    UltraExplorerBarItem69.Text = "Privileges"
    UltraExplorerBarItem69.Visible = False
    UltraExplorerBarItem70.Key = "Departments"
    Appearance136.BorderColor = System.Drawing.Color.Red
    Appearance136.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem70.Settings.AppearancesLarge.ActiveAppearance = Appearance136
    Appearance137.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem70.Settings.AppearancesLarge.Appearance = Appearance137
    UltraExplorerBarItem70.Text = "Department"
    UltraExplorerBarItem71.Key = "Salutation"
    Appearance138.BorderColor = System.Drawing.Color.Red
    Appearance138.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem71.Settings.AppearancesLarge.ActiveAppearance = Appearance138
    Appearance139.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem71.Settings.AppearancesLarge.Appearance = Appearance139
    UltraExplorerBarItem71.Text = "Salutation"
    UltraExplorerBarItem72.Key = "Defaults"
    Appearance140.BorderColor = System.Drawing.Color.Red
    Appearance140.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem72.Settings.AppearancesLarge.ActiveAppearance = Appearance140
    Appearance141.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem72.Settings.AppearancesLarge.Appearance = Appearance141
    UltraExplorerBarItem72.Text = "Defaults"
    UltraExplorerBarItem72.Visible = False
    UltraExplorerBarItem73.Key = "Company Types"
    Appearance142.BorderColor = System.Drawing.Color.Red
    Appearance142.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem73.Settings.AppearancesLarge.ActiveAppearance = Appearance142
    Appearance143.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem73.Settings.AppearancesLarge.Appearance = Appearance143
    UltraExplorerBarItem73.Text = "Company Types"
    UltraExplorerBarItem73.Visible = False
    UltraExplorerBarItem74.Key = "Attachment Type"
    Appearance144.BorderColor = System.Drawing.Color.Red
    Appearance144.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem74.Settings.AppearancesLarge.ActiveAppearance = Appearance144
    Appearance145.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem74.Settings.AppearancesLarge.Appearance = Appearance145
    UltraExplorerBarItem74.Text = "Attachment Type"
    UltraExplorerBarItem75.Key = "Condition"
    Appearance146.BorderColor = System.Drawing.Color.Red
    Appearance146.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem75.Settings.AppearancesLarge.ActiveAppearance = Appearance146
    Appearance147.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem75.Settings.AppearancesLarge.Appearance = Appearance147
    UltraExplorerBarItem75.Text = "Condition"
    UltraExplorerBarItem75.Visible = False
    UltraExplorerBarItem76.Key = "Jobs"
    Appearance148.BorderColor = System.Drawing.Color.Red
    Appearance148.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem76.Settings.AppearancesLarge.ActiveAppearance = Appearance148
    Appearance149.Image = Global.My.Resources.Resources.[System]
    UltraExplorerBarItem76.Settings.AppearancesLarge.Appearance = Appearance149
    UltraExplorerBarItem76.Text = "Jobs"
    UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem69, UltraExplorerBarItem70, UltraExplorerBarItem71, UltraExplorerBarItem72, UltraExplorerBarItem73, UltraExplorerBarItem74, UltraExplorerBarItem75, UltraExplorerBarItem76})
    UltraExplorerBarGroup1.Key = "Maintenance"
    UltraExplorerBarGroup1.Text = "Maintenance"
    UltraExplorerBarItem77.Key = "Asset Tags"
    Appearance150.BorderColor = System.Drawing.Color.Red
    Appearance150.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem77.Settings.AppearancesLarge.ActiveAppearance = Appearance150
    UltraExplorerBarItem77.Text = "Asset Tags"
    UltraExplorerBarItem78.Key = "Location Labels"
    Appearance151.BorderColor = System.Drawing.Color.Red
    Appearance151.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem78.Settings.AppearancesLarge.ActiveAppearance = Appearance151
    UltraExplorerBarItem78.Text = "Location Labels"
    UltraExplorerBarItem79.Key = "Employee Badges"
    Appearance152.BorderColor = System.Drawing.Color.Red
    Appearance152.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem79.Settings.AppearancesLarge.ActiveAppearance = Appearance152
    UltraExplorerBarItem79.Text = "Employee Badges"
    UltraExplorerBarItem80.Key = "Launch Labeler"
    Appearance153.BorderColor = System.Drawing.Color.Red
    Appearance153.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem80.Settings.AppearancesLarge.ActiveAppearance = Appearance153
    UltraExplorerBarItem80.Text = "Launch Labeler"
    UltraExplorerBarItem81.Key = "Browse to Label File"
    Appearance154.BorderColor = System.Drawing.Color.Red
    Appearance154.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem81.Settings.AppearancesLarge.ActiveAppearance = Appearance154
    UltraExplorerBarItem81.Text = "Browse to Label File"
    UltraExplorerBarGroup6.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem77, UltraExplorerBarItem78, UltraExplorerBarItem79, UltraExplorerBarItem80, UltraExplorerBarItem81})
    UltraExplorerBarGroup6.Key = "Labels"
    UltraExplorerBarGroup6.Text = "Labels"
    UltraExplorerBarGroup6.Visible = False
    UltraExplorerBarItem82.Key = "Companies"
    Appearance155.BorderColor = System.Drawing.Color.Red
    Appearance155.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem82.Settings.AppearancesLarge.ActiveAppearance = Appearance155
    Appearance156.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem82.Settings.AppearancesLarge.Appearance = Appearance156
    UltraExplorerBarItem82.Text = "View All"
    UltraExplorerBarItem82.Visible = False
    UltraExplorerBarItem83.Key = "Customers"
    Appearance157.BorderColor = System.Drawing.Color.Red
    Appearance157.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem83.Settings.AppearancesLarge.ActiveAppearance = Appearance157
    Appearance169.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem83.Settings.AppearancesLarge.Appearance = Appearance169
    UltraExplorerBarItem83.Text = "Customers"
    UltraExplorerBarItem84.Key = "Employees"
    Appearance158.BorderColor = System.Drawing.Color.Red
    Appearance158.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem84.Settings.AppearancesLarge.ActiveAppearance = Appearance158
    Appearance159.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem84.Settings.AppearancesLarge.Appearance = Appearance159
    UltraExplorerBarItem84.Text = "Employees"
    UltraExplorerBarItem85.Key = "Manufacturers"
    Appearance160.BorderColor = System.Drawing.Color.Red
    Appearance160.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem85.Settings.AppearancesLarge.ActiveAppearance = Appearance160
    Appearance163.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem85.Settings.AppearancesLarge.Appearance = Appearance163
    UltraExplorerBarItem85.Text = "Manufacturers"
    UltraExplorerBarItem86.Key = "Suppliers"
    Appearance164.BorderColor = System.Drawing.Color.Red
    Appearance164.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem86.Settings.AppearancesLarge.ActiveAppearance = Appearance164
    Appearance165.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem86.Settings.AppearancesLarge.Appearance = Appearance165
    UltraExplorerBarItem86.Text = "Suppliers"
    UltraExplorerBarItem87.Key = "Contacts"
    Appearance166.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem87.Settings.AppearancesLarge.Appearance = Appearance166
    UltraExplorerBarItem87.Text = "Contacts"
    UltraExplorerBarItem88.Key = "Vendors"
    Appearance167.Image = Global.My.Resources.Resources.Companies
    UltraExplorerBarItem88.Settings.AppearancesLarge.Appearance = Appearance167
    UltraExplorerBarItem88.Text = "Vendors"
    UltraExplorerBarItem88.Visible = False
    UltraExplorerBarGroup7.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem82, UltraExplorerBarItem83, UltraExplorerBarItem84, UltraExplorerBarItem85, UltraExplorerBarItem86, UltraExplorerBarItem87, UltraExplorerBarItem88})
    UltraExplorerBarGroup7.Key = "Contacts"
    UltraExplorerBarGroup7.Text = "Contacts"
    UltraExplorerBarItem89.Key = "Asset Type"
    Appearance168.BorderColor = System.Drawing.Color.Red
    Appearance168.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem89.Settings.AppearancesLarge.ActiveAppearance = Appearance168
    Appearance170.Image = Global.My.Resources.Resources.AssetType
    UltraExplorerBarItem89.Settings.AppearancesLarge.Appearance = Appearance170
    UltraExplorerBarItem89.Text = "Asset Type"
    UltraExplorerBarItem90.Key = "Category"
    Appearance171.BorderColor = System.Drawing.Color.Red
    Appearance171.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem90.Settings.AppearancesLarge.ActiveAppearance = Appearance171
    Appearance172.Image = Global.My.Resources.Resources.Category
    UltraExplorerBarItem90.Settings.AppearancesLarge.Appearance = Appearance172
    UltraExplorerBarItem90.Text = "Category"
    UltraExplorerBarItem91.Key = "Region"
    Appearance173.BorderColor = System.Drawing.Color.Red
    Appearance173.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem91.Settings.AppearancesLarge.ActiveAppearance = Appearance173
    Appearance174.Image = Global.My.Resources.Resources.WorldMap
    UltraExplorerBarItem91.Settings.AppearancesLarge.Appearance = Appearance174
    UltraExplorerBarItem91.Text = "Region"
    UltraExplorerBarItem92.Key = "Zone"
    Appearance175.BorderColor = System.Drawing.Color.Red
    Appearance175.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem92.Settings.AppearancesLarge.ActiveAppearance = Appearance175
    Appearance176.Image = Global.My.Resources.Resources.Region_Western_Australia
    UltraExplorerBarItem92.Settings.AppearancesLarge.Appearance = Appearance176
    UltraExplorerBarItem92.Text = "Zone"
    UltraExplorerBarItem93.Key = "Site"
    Appearance177.BorderColor = System.Drawing.Color.Red
    Appearance177.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem93.Settings.AppearancesLarge.ActiveAppearance = Appearance177
    Appearance178.Image = Global.My.Resources.Resources.Site
    UltraExplorerBarItem93.Settings.AppearancesLarge.Appearance = Appearance178
    UltraExplorerBarItem93.Text = "Site"
    UltraExplorerBarItem94.Key = "Location"
    Appearance179.BorderColor = System.Drawing.Color.Red
    Appearance179.ForeColor = System.Drawing.Color.Red
    UltraExplorerBarItem94.Settings.AppearancesLarge.ActiveAppearance = Appearance179
    Appearance180.Image = Global.My.Resources.Resources.forklift
    UltraExplorerBarItem94.Settings.AppearancesLarge.Appearance = Appearance180
    UltraExplorerBarItem94.Text = "Location"
    UltraExplorerBarGroup8.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem89, UltraExplorerBarItem90, UltraExplorerBarItem91, UltraExplorerBarItem92, UltraExplorerBarItem93, UltraExplorerBarItem94})
    UltraExplorerBarGroup8.Key = "Application Setup"
    UltraExplorerBarGroup8.Text = "Application Setup"
    Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup1, UltraExplorerBarGroup6, UltraExplorerBarGroup7, UltraExplorerBarGroup8})
    Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
    Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
    Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
    Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
    Me.UltraExplorerBar1.SettingsKey = "frmMainParent.UltraExplorerBar1"
    Me.UltraExplorerBar1.Size = New System.Drawing.Size(145, 511)
    Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
    Me.UltraExplorerBar1.TabIndex = 1
    '
    'dgExport
    '
    Appearance94.BackColor = System.Drawing.SystemColors.Window
    Appearance94.BorderColor = System.Drawing.SystemColors.InactiveCaption
    Me.dgExport.DisplayLayout.Appearance = Appearance94
    Me.dgExport.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.dgExport.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Appearance95.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance95.BorderColor = System.Drawing.SystemColors.Window
    Me.dgExport.DisplayLayout.GroupByBox.Appearance = Appearance95
    Appearance96.ForeColor = System.Drawing.SystemColors.GrayText
    Me.dgExport.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance96
    Me.dgExport.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Appearance97.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance97.BackColor2 = System.Drawing.SystemColors.Control
    Appearance97.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance97.ForeColor = System.Drawing.SystemColors.GrayText
    Me.dgExport.DisplayLayout.GroupByBox.PromptAppearance = Appearance97
    Me.dgExport.DisplayLayout.MaxColScrollRegions = 1
    Me.dgExport.DisplayLayout.MaxRowScrollRegions = 1
    Appearance98.BackColor = System.Drawing.SystemColors.Window
    Appearance98.ForeColor = System.Drawing.SystemColors.ControlText
    Me.dgExport.DisplayLayout.Override.ActiveCellAppearance = Appearance98
    Appearance99.BackColor = System.Drawing.SystemColors.Highlight
    Appearance99.ForeColor = System.Drawing.SystemColors.HighlightText
    Me.dgExport.DisplayLayout.Override.ActiveRowAppearance = Appearance99
    Me.dgExport.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
    Me.dgExport.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
    Me.dgExport.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
    Me.dgExport.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
    Me.dgExport.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
    Appearance100.BackColor = System.Drawing.SystemColors.Window
    Me.dgExport.DisplayLayout.Override.CardAreaAppearance = Appearance100
    Appearance101.BorderColor = System.Drawing.Color.Silver
    Appearance101.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
    Me.dgExport.DisplayLayout.Override.CellAppearance = Appearance101
    Me.dgExport.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
    Me.dgExport.DisplayLayout.Override.CellPadding = 0
    Appearance102.BackColor = System.Drawing.SystemColors.Control
    Appearance102.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance102.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
    Appearance102.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance102.BorderColor = System.Drawing.SystemColors.Window
    Me.dgExport.DisplayLayout.Override.GroupByRowAppearance = Appearance102
    Appearance103.ForeColor = System.Drawing.Color.Red
    Appearance103.TextHAlignAsString = "Left"
    Me.dgExport.DisplayLayout.Override.HeaderAppearance = Appearance103
    Me.dgExport.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.dgExport.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Appearance104.BackColor = System.Drawing.SystemColors.Window
    Appearance104.BorderColor = System.Drawing.Color.Silver
    Me.dgExport.DisplayLayout.Override.RowAppearance = Appearance104
    Me.dgExport.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ExtendFirstColumn
    Me.dgExport.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
    Appearance105.BackColor = System.Drawing.SystemColors.ControlLight
    Me.dgExport.DisplayLayout.Override.TemplateAddRowAppearance = Appearance105
    Me.dgExport.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.dgExport.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.dgExport.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
    Me.dgExport.Location = New System.Drawing.Point(3, 3)
    Me.dgExport.Name = "dgExport"
    Me.dgExport.Size = New System.Drawing.Size(216, 83)
    Me.dgExport.TabIndex = 13
    Me.dgExport.Text = "UltraGrid1"
    Me.dgExport.Visible = False
    '
    'tmrAutomateReport
    '
    Me.tmrAutomateReport.Interval = 10000
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMaster, Me.lblHQ, Me.lblLabelPrinting, Me.lblStatus, Me.tsResetSync, Me.tsdbComPortDropDown, Me.tslSerialSyncStatus, Me.tslBluetoothSyncStatus})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 542)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(1164, 30)
    Me.StatusStrip1.TabIndex = 11
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'lblMaster
    '
    Me.lblMaster.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblMaster.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblMaster.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMaster.Name = "lblMaster"
    Me.lblMaster.Size = New System.Drawing.Size(62, 25)
    Me.lblMaster.Text = "Master"
    Me.lblMaster.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'lblHQ
    '
    Me.lblHQ.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblHQ.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblHQ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblHQ.Name = "lblHQ"
    Me.lblHQ.Size = New System.Drawing.Size(37, 25)
    Me.lblHQ.Text = "HQ"
    Me.lblHQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'lblLabelPrinting
    '
    Me.lblLabelPrinting.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblLabelPrinting.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblLabelPrinting.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLabelPrinting.Name = "lblLabelPrinting"
    Me.lblLabelPrinting.Size = New System.Drawing.Size(110, 25)
    Me.lblLabelPrinting.Text = "Label Printing"
    Me.lblLabelPrinting.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'lblStatus
    '
    Me.lblStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.lblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.lblStatus.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblStatus.Name = "lblStatus"
    Me.lblStatus.Size = New System.Drawing.Size(121, 25)
    Me.lblStatus.Text = "Status Message"
    Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'tsResetSync
    '
    Me.tsResetSync.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tsResetSync.IsLink = True
    Me.tsResetSync.Name = "tsResetSync"
    Me.tsResetSync.Size = New System.Drawing.Size(74, 25)
    Me.tsResetSync.Text = "RESET SYNC"
    Me.tsResetSync.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'tsdbComPortDropDown
    '
    Me.tsdbComPortDropDown.Image = Global.My.Resources.Resources.SerialPort
    Me.tsdbComPortDropDown.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsdbComPortDropDown.Name = "tsdbComPortDropDown"
    Me.tsdbComPortDropDown.Size = New System.Drawing.Size(94, 28)
    Me.tsdbComPortDropDown.Text = "Serial Ports"
    Me.tsdbComPortDropDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.tsdbComPortDropDown.ToolTipText = "Serial Port List"
    '
    'tslSerialSyncStatus
    '
    Me.tslSerialSyncStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.tslSerialSyncStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.tslSerialSyncStatus.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tslSerialSyncStatus.Name = "tslSerialSyncStatus"
    Me.tslSerialSyncStatus.Size = New System.Drawing.Size(136, 25)
    Me.tslSerialSyncStatus.Text = "Serial Sync Status"
    Me.tslSerialSyncStatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'tslBluetoothSyncStatus
    '
    Me.tslBluetoothSyncStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.tslBluetoothSyncStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
    Me.tslBluetoothSyncStatus.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tslBluetoothSyncStatus.Name = "tslBluetoothSyncStatus"
    Me.tslBluetoothSyncStatus.Size = New System.Drawing.Size(156, 25)
    Me.tslBluetoothSyncStatus.Text = "Blutooth Sync Status"
    Me.tslBluetoothSyncStatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'frmMainParent
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1164, 602)
    Me.Controls.Add(Me.SplitContainer1)
    Me.Controls.Add(Me.MenuStrip)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.StatusStrip)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.IsMdiContainer = True
    Me.MainMenuStrip = Me.MenuStrip
    Me.Name = "frmMainParent"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Main"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.MenuStrip.ResumeLayout(False)
    Me.MenuStrip.PerformLayout()
    Me.StatusStrip.ResumeLayout(False)
    Me.StatusStrip.PerformLayout()
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.ResumeLayout(False)
    CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dgExport, System.ComponentModel.ISupportInitialize).EndInit()
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    CType(Me.DesktopAlertTransit, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DesktopAlertLocation, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
