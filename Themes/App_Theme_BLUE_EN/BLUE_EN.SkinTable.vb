Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class BLUE_EN
    Inherits System.Web.UI.PageTheme
    
#Region "Control Skins"

    ''' <summary>
    ''' Theme class for the BLUE_EN look. The constructor only fills the skin table and the
    ''' stylesheet list that PageTheme reads. No control is touched here; a skin routine runs later,
    ''' and only for a control whose type and SkinID match one of the entries. When this class is
    ''' applied as a page's Theme, skin values override those set in markup. When it is applied as a
    ''' StyleSheetTheme, markup values win. A control with EnableTheming set to False is skipped
    ''' either way. DebuggerNonUserCode makes the debugger step over this constructor while Just My
    ''' Code is on, so set breakpoints inside the skin routines rather than here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        
        ' 243 is the exact number of entries added below. That is 106 for control2 to control107,
        ' and 4 for the standard grid, the menu and the two web part zones. Then 14 for control143
        ' to control156 and 108 for control159 to control266. Then 4 for the Anthem grids, details
        ' view and data list, and 7 for the check box, radio button and list entries at the end:
        ' 106 + 4 + 14 + 108 + 4 + 7 = 243. The figure is only a capacity hint, so a stale value
        ' costs resizing, not correctness. Keep it in step when entries are added or removed. A
        ' hint this large makes HybridDictionary start as a hash table instead of a list, so
        ' lookups by key stay constant-time for all entries.
        __controlSkins = New System.Collections.Specialized.HybridDictionary(243, True)
        ' The paths begin with ~ so they resolve from the application root, whichever folder the
        ' requesting page sits in. Renaming the theme folder or either file without changing these
        ' strings leaves the page linking to a file that does not exist. ASP.NET raises an error
        ' when a themed page with stylesheets has no server-side head element, so every page using
        ' this theme needs one. Reordering the two entries changes which sheet comes later in the
        ' cascade, and with it which rules win on equal specificity.
        Me.__linkedStyleSheets = New String() { _
            "~/App_Themes/BLUE_EN/Blue.css", _
            "~/App_Themes/BLUE_EN/Privetec.Web.Controls.Choices.css" _
        }
        
        ' Every entry is stored by its key, and the indexer replaces an existing entry without
        ' error. So if two keys ever came out equal, the later assignment would win and the
        ' earlier routine would never run. While all keys are distinct, the order of these
        ' assignments carries no meaning. The two Image entries, control2 and control3, share a
        ' type and are told apart only by their keys. A page picks between them through the
        ' control's SkinID, and at most one entry per type can serve as the default applied when
        ' no SkinID is given.
        __controlSkins(__BuildControl__control2_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Image), _
                New ControlSkinDelegate(AddressOf __BuildControl__control2) _
            )
        ' Because the table was created with its case-insensitive flag set, string keys that
        ' differ only in letter case count as one key. So control2 and control3, both registered
        ' for Image, stay separate only while their keys differ in more than case; otherwise this
        ' assignment, which runs second, would replace control2's entry.
        __controlSkins(__BuildControl__control3_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Image), _
                New ControlSkinDelegate(AddressOf __BuildControl__control3) _
            )
        ' LoginStatus has one entry, so its key alone decides whether it styles every LoginStatus
        ' or only those naming it by SkinID.
        __controlSkins(__BuildControl__control4_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.LoginStatus), _
                New ControlSkinDelegate(AddressOf __BuildControl__control4) _
            )
        ' First of 91 standard ImageButton entries: this one, then control18 to control107. With
        ' that many looks for one type, nearly all of them can only be reached by SkinID. Every
        ' key must stay unique across the whole table, not just within the run.
        __controlSkins(__BuildControl__control5_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control5) _
            )
        ' The standard ListBox gets its own entry. The Anthem ListBox further down is a different
        ' type and needs a separate one.
        __controlSkins(__BuildControl__control6_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ListBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control6) _
            )
        ' Four Panel entries in a row, control7 to control10. As with the images, nothing but
        ' their keys keeps them apart.
        __controlSkins(__BuildControl__control7_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control7) _
            )
        ' Second of the four Panel looks. Each New ControlSkinDelegate(AddressOf ...) in this
        ' constructor is bound to this theme instance, so the routine it names runs as an instance
        ' member of BLUE_EN. That is why a routine such as control267 can call the class's private
        ' style builders.
        __controlSkins(__BuildControl__control8_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control8) _
            )
        ' Third Panel look. AddressOf is checked when the class compiles. Renaming or deleting the
        ' routine named here, or giving it any shape other than one Control in and one Control
        ' out, breaks the build rather than failing when a page is skinned.
        __controlSkins(__BuildControl__control9_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control9) _
            )
        ' Last Panel entry. For control2 to control107 each controlN is table entry N minus 1, so
        ' after this line the table holds 9 entries (10 minus 1).
        __controlSkins(__BuildControl__control10_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control10) _
            )
        ' Four Label entries, control11 to control14, follow the same rule. A label whose SkinID
        ' names none of them gets no skin from this table.
        __controlSkins(__BuildControl__control11_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control11) _
            )
        ' Second Label look. The ControlSkin keeps the type beside the delegate, and the routine
        ' receives the control typed only as Control. The grid routines of this theme narrow that
        ' argument to the class they expect, so the type written in an entry and the class its
        ' routine assigns to must be the same, or the narrowing assignment throws when the skin is
        ' applied.
        __controlSkins(__BuildControl__control12_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control12) _
            )
        ' Third Label look, table entry 12. The one delegate stored here is invoked again for each
        ' Label that this entry selects, so a routine must not rely on running only once.
        __controlSkins(__BuildControl__control13_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control13) _
            )
        ' Fourth and last standard Label entry, table entry 13. A new Label look needs its own
        ' key, its own routine and an entry here, and the hint in the first line of the
        ' constructor raised from 243 to 244.
        __controlSkins(__BuildControl__control14_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control14) _
            )
        ' Two TextBox looks, control15 and control16, followed by a single DropDownList look.
        __controlSkins(__BuildControl__control15_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.TextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control15) _
            )
        ' Second standard TextBox look, table entry 15. Anthem.TextBox further down has three
        ' looks of its own. The two sets do not share entries, so a look that both types should
        ' show must be registered for each.
        __controlSkins(__BuildControl__control16_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.TextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control16) _
            )
        ' The only standard DropDownList entry, table entry 16. Anthem.DropDownList has a separate
        ' single entry, control159, so changing one drop-down look leaves the other as it was.
        __controlSkins(__BuildControl__control17_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.DropDownList), _
                New ControlSkinDelegate(AddressOf __BuildControl__control17) _
            )
        ' Start of the long standard ImageButton run, control18 to control107, 90 entries. Adding
        ' a button look here means adding its key and its routine, and raising the capacity hint
        ' at the top by one.
        __controlSkins(__BuildControl__control18_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control18) _
            )
        ' Entry 2 of the 90 in this run. The run fills table entries 17 to 106: control18 minus 1
        ' is 17, and control107 minus 1 is 106.
        __controlSkins(__BuildControl__control19_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control19) _
            )
        __controlSkins(__BuildControl__control20_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control20) _
            )
        __controlSkins(__BuildControl__control21_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control21) _
            )
        __controlSkins(__BuildControl__control22_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control22) _
            )
        __controlSkins(__BuildControl__control23_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control23) _
            )
        __controlSkins(__BuildControl__control24_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control24) _
            )
        __controlSkins(__BuildControl__control25_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control25) _
            )
        __controlSkins(__BuildControl__control26_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control26) _
            )
        __controlSkins(__BuildControl__control27_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control27) _
            )
        ' Entry 11 of the run (28 minus 17). Every line of this constructor allocates a new
        ' ControlSkin and a new delegate. So each construction of BLUE_EN builds 243 of each,
        ' however few controls the page actually has.
        __controlSkins(__BuildControl__control28_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control28) _
            )
        __controlSkins(__BuildControl__control29_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control29) _
            )
        __controlSkins(__BuildControl__control30_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control30) _
            )
        __controlSkins(__BuildControl__control31_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control31) _
            )
        __controlSkins(__BuildControl__control32_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control32) _
            )
        __controlSkins(__BuildControl__control33_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control33) _
            )
        __controlSkins(__BuildControl__control34_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control34) _
            )
        __controlSkins(__BuildControl__control35_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control35) _
            )
        __controlSkins(__BuildControl__control36_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control36) _
            )
        __controlSkins(__BuildControl__control37_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control37) _
            )
        ' Entry 21 of the run. If this entry were removed and its routine kept, the class would
        ' still compile. Nothing else in this constructor refers to the routine, so it would
        ' simply never be called from this table.
        __controlSkins(__BuildControl__control38_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control38) _
            )
        __controlSkins(__BuildControl__control39_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control39) _
            )
        __controlSkins(__BuildControl__control40_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control40) _
            )
        __controlSkins(__BuildControl__control41_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control41) _
            )
        __controlSkins(__BuildControl__control42_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control42) _
            )
        __controlSkins(__BuildControl__control43_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control43) _
            )
        __controlSkins(__BuildControl__control44_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control44) _
            )
        __controlSkins(__BuildControl__control45_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control45) _
            )
        __controlSkins(__BuildControl__control46_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control46) _
            )
        __controlSkins(__BuildControl__control47_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control47) _
            )
        __controlSkins(__BuildControl__control48_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control48) _
            )
        ' Entry 32 of the run. The table checks keys only, not routines, so one routine could be
        ' registered under two keys. That is the only way the same look could be offered under two
        ' SkinIDs without writing a second routine.
        __controlSkins(__BuildControl__control49_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control49) _
            )
        __controlSkins(__BuildControl__control50_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control50) _
            )
        __controlSkins(__BuildControl__control51_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control51) _
            )
        __controlSkins(__BuildControl__control52_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control52) _
            )
        __controlSkins(__BuildControl__control53_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control53) _
            )
        __controlSkins(__BuildControl__control54_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control54) _
            )
        __controlSkins(__BuildControl__control55_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control55) _
            )
        __controlSkins(__BuildControl__control56_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control56) _
            )
        __controlSkins(__BuildControl__control57_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control57) _
            )
        __controlSkins(__BuildControl__control58_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control58) _
            )
        __controlSkins(__BuildControl__control59_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control59) _
            )
        __controlSkins(__BuildControl__control60_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control60) _
            )
        __controlSkins(__BuildControl__control61_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control61) _
            )
        __controlSkins(__BuildControl__control62_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control62) _
            )
        __controlSkins(__BuildControl__control63_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control63) _
            )
        __controlSkins(__BuildControl__control64_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control64) _
            )
        __controlSkins(__BuildControl__control65_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control65) _
            )
        __controlSkins(__BuildControl__control66_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control66) _
            )
        __controlSkins(__BuildControl__control67_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control67) _
            )
        __controlSkins(__BuildControl__control68_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control68) _
            )
        ' Entry 52 of the run (69 minus 17) and table entry 68. Removing an entry anywhere in this
        ' run lowers the true count to 242; the hint then overstates by one, which costs a little
        ' memory and nothing else.
        __controlSkins(__BuildControl__control69_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control69) _
            )
        __controlSkins(__BuildControl__control70_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control70) _
            )
        __controlSkins(__BuildControl__control71_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control71) _
            )
        __controlSkins(__BuildControl__control72_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control72) _
            )
        __controlSkins(__BuildControl__control73_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control73) _
            )
        __controlSkins(__BuildControl__control74_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control74) _
            )
        __controlSkins(__BuildControl__control75_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control75) _
            )
        __controlSkins(__BuildControl__control76_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control76) _
            )
        __controlSkins(__BuildControl__control77_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control77) _
            )
        __controlSkins(__BuildControl__control78_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control78) _
            )
        __controlSkins(__BuildControl__control79_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control79) _
            )
        ' Entry 63 of the run. When the page applies this theme as Theme, each property this
        ' button routine sets overrides the same property written on the ImageButton in markup.
        ' Properties the routine does not touch keep their markup values.
        __controlSkins(__BuildControl__control80_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control80) _
            )
        __controlSkins(__BuildControl__control81_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control81) _
            )
        __controlSkins(__BuildControl__control82_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control82) _
            )
        __controlSkins(__BuildControl__control83_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control83) _
            )
        __controlSkins(__BuildControl__control84_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control84) _
            )
        __controlSkins(__BuildControl__control85_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control85) _
            )
        __controlSkins(__BuildControl__control86_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control86) _
            )
        __controlSkins(__BuildControl__control87_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control87) _
            )
        __controlSkins(__BuildControl__control88_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control88) _
            )
        __controlSkins(__BuildControl__control89_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control89) _
            )
        __controlSkins(__BuildControl__control90_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control90) _
            )
        __controlSkins(__BuildControl__control91_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control91) _
            )
        __controlSkins(__BuildControl__control92_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control92) _
            )
        __controlSkins(__BuildControl__control93_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control93) _
            )
        __controlSkins(__BuildControl__control94_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control94) _
            )
        __controlSkins(__BuildControl__control95_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control95) _
            )
        __controlSkins(__BuildControl__control96_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control96) _
            )
        __controlSkins(__BuildControl__control97_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control97) _
            )
        __controlSkins(__BuildControl__control98_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control98) _
            )
        ' Entry 82 of the run (99 minus 17). Eight entries remain after it, control100 to
        ' control107.
        __controlSkins(__BuildControl__control99_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control99) _
            )
        __controlSkins(__BuildControl__control100_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control100) _
            )
        __controlSkins(__BuildControl__control101_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control101) _
            )
        __controlSkins(__BuildControl__control102_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control102) _
            )
        __controlSkins(__BuildControl__control103_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control103) _
            )
        __controlSkins(__BuildControl__control104_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control104) _
            )
        __controlSkins(__BuildControl__control105_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control105) _
            )
        __controlSkins(__BuildControl__control106_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control106) _
            )
        ' Last of the 90 and table entry 106, which closes the 106 of the count in the first line.
        ' The next four entries, the standard GridView, the Menu and the two web part zones,
        ' become entries 107 to 110.
        __controlSkins(__BuildControl__control107_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control107) _
            )
        ' The standard GridView and Menu get one entry each. The Anthem grid types registered
        ' later are looked up on their own and do not reuse this entry.
        __controlSkins(__BuildControl__control108_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.GridView), _
                New ControlSkinDelegate(AddressOf __BuildControl__control108) _
            )
        ' Table entry 108, the only Menu entry. Its routine's key alone decides whether every
        ' standard Menu receives this look or only menus that name it.
        __controlSkins(__BuildControl__control115_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.Menu), _
                New ControlSkinDelegate(AddressOf __BuildControl__control115) _
            )
        ' Two WebPartZone entries, control119 and control131. Both survive only while their keys
        ' differ.
        __controlSkins(__BuildControl__control119_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.WebParts.WebPartZone), _
                New ControlSkinDelegate(AddressOf __BuildControl__control119) _
            )
        ' Second WebPartZone entry, table entry 110. The standard WebControls part of the table
        ' ends here, and the Anthem and AnthemExtensions part adds the remaining 133 (14 + 108 + 4
        ' + 7) to reach 243.
        __controlSkins(__BuildControl__control131_skinKey) = _
            New ControlSkin( _
                GetType(System.Web.UI.WebControls.WebParts.WebPartZone), _
                New ControlSkinDelegate(AddressOf __BuildControl__control131) _
            )
        ' From here on the types come from Anthem and AnthemExtensions. Skins are looked up by the
        ' control's exact runtime type, even when one type derives from another. So an entry for a
        ' standard WebControls type never styles the Anthem control of the same name, and the
        ' reverse holds too. Each type that should be themed needs its own registration, which is
        ' why the lists, panels, labels, text boxes and buttons appear again.
        __controlSkins(__BuildControl__control143_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ListBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control143) _
            )
        ' Four Anthem.Panel entries, control144 to control147, kept apart only by their keys.
        __controlSkins(__BuildControl__control144_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control144) _
            )
        ' Second Anthem.Panel look. From control143 to control156 each controlN is table entry N
        ' minus 32, so this one is entry 113.
        __controlSkins(__BuildControl__control145_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control145) _
            )
        __controlSkins(__BuildControl__control146_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control146) _
            )
        ' Last Anthem.Panel entry, table entry 115. These four looks are independent of the
        ' standard Panel looks control7 to control10, so either set can change without touching
        ' the other.
        __controlSkins(__BuildControl__control147_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Panel), _
                New ControlSkinDelegate(AddressOf __BuildControl__control147) _
            )
        ' Four Anthem.Label entries, control148 to control151, under the same rule.
        __controlSkins(__BuildControl__control148_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control148) _
            )
        __controlSkins(__BuildControl__control149_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control149) _
            )
        __controlSkins(__BuildControl__control150_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control150) _
            )
        ' Fourth Anthem.Label look, table entry 119 (151 minus 32). Like the standard Labels,
        ' which are entries 10 to 13, the Anthem Labels have exactly four looks.
        __controlSkins(__BuildControl__control151_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Label), _
                New ControlSkinDelegate(AddressOf __BuildControl__control151) _
            )
        ' Three Anthem.TextBox entries, control152 to control154.
        __controlSkins(__BuildControl__control152_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.TextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control152) _
            )
        __controlSkins(__BuildControl__control153_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.TextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control153) _
            )
        ' Third and last Anthem.TextBox look, table entry 122. With the AnthemExtensions.TextBox
        ' and FilterTextBox entries that follow, three different text box classes each carry their
        ' own looks.
        __controlSkins(__BuildControl__control154_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.TextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control154) _
            )
        ' AnthemExtensions.TextBox is registered apart from the three Anthem.TextBox entries
        ' because lookup uses the exact type. Switching a page control from one class to the other
        ' changes which skins can apply to it.
        __controlSkins(__BuildControl__control155_skinKey) = _
            New ControlSkin( _
                GetType(AnthemExtensions.TextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control155) _
            )
        ' FilterTextBox has its own single entry; no TextBox skin above is applied to it.
        __controlSkins(__BuildControl__control156_skinKey) = _
            New ControlSkin( _
                GetType(AnthemExtensions.FilterTextBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control156) _
            )
        ' Anthem.DropDownList, table entry 125. The 14 entries of control143 to control156 end at
        ' entry 124. From here to control266 each controlN is entry N minus 34.
        __controlSkins(__BuildControl__control159_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.DropDownList), _
                New ControlSkinDelegate(AddressOf __BuildControl__control159) _
            )
        ' Start of the Anthem.ImageButton run: 103 entries, control160 to control262. As with the
        ' standard run, each look is picked by SkinID. A key reused anywhere in the table would
        ' silently drop one of them.
        __controlSkins(__BuildControl__control160_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control160) _
            )
        ' Second of the 103 Anthem.ImageButton entries. For any controlN in this run, its place in
        ' the run is N minus 159 and its table entry is N minus 34, so control161 is place 2 and
        ' entry 127.
        __controlSkins(__BuildControl__control161_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control161) _
            )
        __controlSkins(__BuildControl__control162_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control162) _
            )
        __controlSkins(__BuildControl__control163_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control163) _
            )
        __controlSkins(__BuildControl__control164_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control164) _
            )
        __controlSkins(__BuildControl__control165_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control165) _
            )
        __controlSkins(__BuildControl__control166_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control166) _
            )
        __controlSkins(__BuildControl__control167_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control167) _
            )
        __controlSkins(__BuildControl__control168_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control168) _
            )
        __controlSkins(__BuildControl__control169_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control169) _
            )
        ' Place 11 of the run (170 minus 159) and table entry 136. The standard run holds 90 looks
        ' and this one 103. The two runs are not numbered in step, so control18 and control160
        ' need not hold the same look.
        __controlSkins(__BuildControl__control170_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control170) _
            )
        __controlSkins(__BuildControl__control171_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control171) _
            )
        __controlSkins(__BuildControl__control172_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control172) _
            )
        __controlSkins(__BuildControl__control173_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control173) _
            )
        __controlSkins(__BuildControl__control174_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control174) _
            )
        __controlSkins(__BuildControl__control175_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control175) _
            )
        __controlSkins(__BuildControl__control176_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control176) _
            )
        __controlSkins(__BuildControl__control177_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control177) _
            )
        __controlSkins(__BuildControl__control178_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control178) _
            )
        __controlSkins(__BuildControl__control179_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control179) _
            )
        __controlSkins(__BuildControl__control180_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control180) _
            )
        __controlSkins(__BuildControl__control181_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control181) _
            )
        __controlSkins(__BuildControl__control182_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control182) _
            )
        __controlSkins(__BuildControl__control183_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control183) _
            )
        __controlSkins(__BuildControl__control184_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control184) _
            )
        __controlSkins(__BuildControl__control185_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control185) _
            )
        __controlSkins(__BuildControl__control186_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control186) _
            )
        __controlSkins(__BuildControl__control187_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control187) _
            )
        __controlSkins(__BuildControl__control188_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control188) _
            )
        __controlSkins(__BuildControl__control189_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control189) _
            )
        ' Place 31 of the run, table entry 156. If an Anthem.ImageButton routine narrows its
        ' argument, it must narrow to Anthem.ImageButton, the type registered here, and not to the
        ' standard ImageButton.
        __controlSkins(__BuildControl__control190_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control190) _
            )
        __controlSkins(__BuildControl__control191_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control191) _
            )
        __controlSkins(__BuildControl__control192_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control192) _
            )
        __controlSkins(__BuildControl__control193_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control193) _
            )
        __controlSkins(__BuildControl__control194_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control194) _
            )
        __controlSkins(__BuildControl__control195_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control195) _
            )
        __controlSkins(__BuildControl__control196_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control196) _
            )
        __controlSkins(__BuildControl__control197_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control197) _
            )
        __controlSkins(__BuildControl__control198_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control198) _
            )
        __controlSkins(__BuildControl__control199_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control199) _
            )
        __controlSkins(__BuildControl__control200_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control200) _
            )
        __controlSkins(__BuildControl__control201_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control201) _
            )
        __controlSkins(__BuildControl__control202_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control202) _
            )
        __controlSkins(__BuildControl__control203_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control203) _
            )
        __controlSkins(__BuildControl__control204_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control204) _
            )
        __controlSkins(__BuildControl__control205_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control205) _
            )
        __controlSkins(__BuildControl__control206_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control206) _
            )
        __controlSkins(__BuildControl__control207_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control207) _
            )
        __controlSkins(__BuildControl__control208_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control208) _
            )
        __controlSkins(__BuildControl__control209_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control209) _
            )
        ' Place 51 of the run, table entry 176. Fifty-two entries follow it in this run,
        ' control211 to control262.
        __controlSkins(__BuildControl__control210_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control210) _
            )
        __controlSkins(__BuildControl__control211_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control211) _
            )
        __controlSkins(__BuildControl__control212_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control212) _
            )
        __controlSkins(__BuildControl__control213_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control213) _
            )
        __controlSkins(__BuildControl__control214_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control214) _
            )
        __controlSkins(__BuildControl__control215_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control215) _
            )
        __controlSkins(__BuildControl__control216_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control216) _
            )
        __controlSkins(__BuildControl__control217_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control217) _
            )
        __controlSkins(__BuildControl__control218_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control218) _
            )
        __controlSkins(__BuildControl__control219_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control219) _
            )
        ' Place 61 of the run. Under StyleSheetTheme the roles reverse: a value written on the
        ' Anthem.ImageButton in markup beats the same property set by this routine, and the
        ' routine only fills what the markup left unset.
        __controlSkins(__BuildControl__control220_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control220) _
            )
        __controlSkins(__BuildControl__control221_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control221) _
            )
        __controlSkins(__BuildControl__control222_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control222) _
            )
        __controlSkins(__BuildControl__control223_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control223) _
            )
        __controlSkins(__BuildControl__control224_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control224) _
            )
        __controlSkins(__BuildControl__control225_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control225) _
            )
        __controlSkins(__BuildControl__control226_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control226) _
            )
        __controlSkins(__BuildControl__control227_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control227) _
            )
        __controlSkins(__BuildControl__control228_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control228) _
            )
        __controlSkins(__BuildControl__control229_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control229) _
            )
        ' Place 71 of the run, table entry 196.
        __controlSkins(__BuildControl__control230_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control230) _
            )
        __controlSkins(__BuildControl__control231_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control231) _
            )
        __controlSkins(__BuildControl__control232_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control232) _
            )
        __controlSkins(__BuildControl__control233_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control233) _
            )
        __controlSkins(__BuildControl__control234_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control234) _
            )
        __controlSkins(__BuildControl__control235_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control235) _
            )
        __controlSkins(__BuildControl__control236_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control236) _
            )
        __controlSkins(__BuildControl__control237_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control237) _
            )
        __controlSkins(__BuildControl__control238_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control238) _
            )
        __controlSkins(__BuildControl__control239_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control239) _
            )
        __controlSkins(__BuildControl__control240_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control240) _
            )
        __controlSkins(__BuildControl__control241_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control241) _
            )
        ' Place 83 of the run (242 minus 159), table entry 208. Twenty entries remain in the run
        ' after it.
        __controlSkins(__BuildControl__control242_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control242) _
            )
        __controlSkins(__BuildControl__control243_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control243) _
            )
        __controlSkins(__BuildControl__control244_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control244) _
            )
        __controlSkins(__BuildControl__control245_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control245) _
            )
        __controlSkins(__BuildControl__control246_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control246) _
            )
        __controlSkins(__BuildControl__control247_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control247) _
            )
        __controlSkins(__BuildControl__control248_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control248) _
            )
        __controlSkins(__BuildControl__control249_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control249) _
            )
        __controlSkins(__BuildControl__control250_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control250) _
            )
        __controlSkins(__BuildControl__control251_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control251) _
            )
        ' Place 93 of the run, table entry 218. Adding a look to this run means adding its key,
        ' its routine and this kind of entry, and raising the hint from 243 by one.
        __controlSkins(__BuildControl__control252_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control252) _
            )
        __controlSkins(__BuildControl__control253_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control253) _
            )
        __controlSkins(__BuildControl__control254_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control254) _
            )
        __controlSkins(__BuildControl__control255_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control255) _
            )
        __controlSkins(__BuildControl__control256_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control256) _
            )
        __controlSkins(__BuildControl__control257_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control257) _
            )
        __controlSkins(__BuildControl__control258_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control258) _
            )
        __controlSkins(__BuildControl__control259_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control259) _
            )
        __controlSkins(__BuildControl__control260_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control260) _
            )
        __controlSkins(__BuildControl__control261_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control261) _
            )
        ' Last Anthem.ImageButton entry: place 103 (262 minus 159) and table entry 228 (262 minus
        ' 34).
        __controlSkins(__BuildControl__control262_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.ImageButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control262) _
            )
        ' Four Anthem.Image entries, control263 to control266. The standard Image entries near the
        ' top do not apply to this type.
        __controlSkins(__BuildControl__control263_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Image), _
                New ControlSkinDelegate(AddressOf __BuildControl__control263) _
            )
        ' Second Anthem.Image look, table entry 230.
        __controlSkins(__BuildControl__control264_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Image), _
                New ControlSkinDelegate(AddressOf __BuildControl__control264) _
            )
        __controlSkins(__BuildControl__control265_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Image), _
                New ControlSkinDelegate(AddressOf __BuildControl__control265) _
            )
        ' Last Anthem.Image look, table entry 232. The standard Image type has two looks near the
        ' top and Anthem.Image has four, so a page moving an image from one class to the other can
        ' reach different SkinIDs.
        __controlSkins(__BuildControl__control266_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.Image), _
                New ControlSkinDelegate(AddressOf __BuildControl__control266) _
            )
        ' Anthem.GridView and AnthemExtensions.GridView each get one entry, since a skin
        ' registered for one is not used for the other.
        __controlSkins(__BuildControl__control267_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.GridView), _
                New ControlSkinDelegate(AddressOf __BuildControl__control267) _
            )
        ' Table entry 234, the one before it being the Anthem grid at 233. Numbering jumps from
        ' 267 to 274 because control268 to control273 take a TableItemStyle and return nothing.
        ' They cannot form a ControlSkinDelegate, which needs a Control in and a Control out, so
        ' they run only when control267 calls them. In the same way control275 to control280 are
        ' reached only through control274, which narrows its argument to
        ' AnthemExtensions.GridView; this entry's type must stay the same class.
        __controlSkins(__BuildControl__control274_skinKey) = _
            New ControlSkin( _
                GetType(AnthemExtensions.GridView), _
                New ControlSkinDelegate(AddressOf __BuildControl__control274) _
            )
        ' DetailsView and DataList from Anthem, one entry each.
        __controlSkins(__BuildControl__control281_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.DetailsView), _
                New ControlSkinDelegate(AddressOf __BuildControl__control281) _
            )
        ' Table entry 236. The jump from 281 to 288 has the same cause: control282 to control287
        ' are style builders that control281 calls on the details view's styles. Under Theme, the
        ' 165 px width that control288 gives the data list replaces any width the page writes on
        ' the list in markup.
        __controlSkins(__BuildControl__control288_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.DataList), _
                New ControlSkinDelegate(AddressOf __BuildControl__control288) _
            )
        ' Anthem.CheckBox is registered twice: here, and as control295 at the end. The two are
        ' told apart only by their keys, and a page chooses between them through SkinID.
        __controlSkins(__BuildControl__control289_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.CheckBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control289) _
            )
        ' The AnthemExtensions check box and radio button sit beside their Anthem counterparts.
        ' Exact-type lookup keeps each pair from sharing skins.
        __controlSkins(__BuildControl__control290_skinKey) = _
            New ControlSkin( _
                GetType(AnthemExtensions.CheckBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control290) _
            )
        ' Table entry 239. control291 only clears EnabledDuringCallBack. So under Theme, an
        ' Anthem.RadioButton that markup sets to stay enabled during callbacks still ends up
        ' disabled once this entry applies. Under StyleSheetTheme the markup value stands.
        __controlSkins(__BuildControl__control291_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.RadioButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control291) _
            )
        ' Table entry 240. control292 sets the same single property as control291 and narrows to
        ' AnthemExtensions.RadioButton, so the two radio button classes end up with the same
        ' callback setting through two separate entries.
        __controlSkins(__BuildControl__control292_skinKey) = _
            New ControlSkin( _
                GetType(AnthemExtensions.RadioButton), _
                New ControlSkinDelegate(AddressOf __BuildControl__control292) _
            )
        ' CheckBoxList and RadioButtonList are separate types from the single check box and radio
        ' button, so they need entries of their own.
        __controlSkins(__BuildControl__control293_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.CheckBoxList), _
                New ControlSkinDelegate(AddressOf __BuildControl__control293) _
            )
        ' Table entry 242, the only RadioButtonList entry. The list types are registered from
        ' Anthem alone, unlike the single check box and radio button, which appear from both
        ' Anthem and AnthemExtensions.
        __controlSkins(__BuildControl__control294_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.RadioButtonList), _
                New ControlSkinDelegate(AddressOf __BuildControl__control294) _
            )
        ' Second Anthem.CheckBox entry, paired with control289. Its place at the end matters only
        ' if its key were equal to control289's, in which case this assignment, running last,
        ' would replace that one.
        __controlSkins(__BuildControl__control295_skinKey) = _
            New ControlSkin( _
                GetType(Anthem.CheckBox), _
                New ControlSkinDelegate(AddressOf __BuildControl__control295) _
            )
            
        ' This runs only after all 243 assignments above, so the flag is set only when the whole
        ' table and the stylesheet list have been filled. If any earlier line throws, for example
        ' because an Anthem type cannot be loaded, this point is never reached. The check only
        ' skips the write when the flag is already True. Either way it is True when the
        ' constructor returns normally.
        If Not __initialized Then
            __initialized = True
        End If
        
    End Sub 'New
    
#End Region

End Class
End Namespace
