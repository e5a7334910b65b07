' Builds a page theme whose constructor fills a case-insensitive table of 243 control skins and
' lists two stylesheets for the pages that use it. Each entry pairs a skin key with a ControlSkin
' that records a control type and a delegate to one of this instance's builder methods. When a
' themed control is matched to a key, ApplySkin calls that delegate with the control so the
' builder can set its properties. The entries cover both standard ASP.NET web controls and Anthem
' and AnthemExtensions controls, and many entries share a type and differ only by key. The table
' must exist before any entry is added, and the shared __initialized flag is set only after the
' table is filled.
Namespace ASP
    
    Partial Public Class GREEN_EN
        Inherits System.Web.UI.PageTheme
        
        ''' <summary>
        ''' DebuggerNonUserCode makes a debugger with Just My Code enabled step over this
        ''' constructor, so breakpoints for skinning belong in the builder methods it registers. The
        ''' body applies no skin itself. It only records which builder handles which key, and the
        ''' builders run later, once for each control that matches.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            ' Visual Basic requires the base constructor call to be the first statement, so every
            ' assignment below sees the PageTheme part of the object already built.
            MyBase.New
            ' The table is created before any entry is added, because each indexer assignment
            ' below dereferences this field and would throw NullReferenceException if it were
            ' Nothing. The 243 passed in equals the number of registrations that follow, so the
            ' table does not need to grow while it fills. True makes key comparison ignore letter
            ' case. Two keys that differ only in case count as one entry, and the later assignment
            ' silently replaces the earlier one without raising an error.
            Me.__controlSkins = New System.Collections.Specialized.HybridDictionary(243, True)
            ' Both paths are app-relative. The leading ~/ resolves against the application root,
            ' so the same entries work for pages at any folder depth. Each construction makes a
            ' new array, so one theme instance's list is not shared with another. To add a
            ' stylesheet to the theme, add its path to this array.
            Me.__linkedStyleSheets = New String() {"~/App_Themes/GREEN_EN/green.css", "~/App_Themes/GREEN_EN/Privetec.Web.Controls.Choices.css"}
            ' Every registration follows one pattern. The key selects the entry, the type passed
            ' to ControlSkin names the control class the skin is for, and AddressOf binds the
            ' builder to this instance so it runs as a method of this theme object. Lookup uses
            ' the control's exact runtime type, so an Anthem.Image does not fall back to this
            ' System.Web Image entry. That is why both families are registered separately.
            Me.__controlSkins(Me.__BuildControl__control2_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Image), AddressOf Me.__BuildControl__control2)
            ' This second Image entry has the same control type as the line above, so only a
            ' distinct key keeps it from overwriting the first. If either key were changed so that
            ' both matched when case is ignored, only this later entry would remain in the table.
            Me.__controlSkins(Me.__BuildControl__control3_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Image), AddressOf Me.__BuildControl__control3)
            ' This is the only LoginStatus entry. A control of this type gets these settings only
            ' when its key matches. A control whose EnableTheming is False is not skinned at all,
            ' whatever this table holds.
            Me.__controlSkins(Me.__BuildControl__control4_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.LoginStatus), AddressOf Me.__BuildControl__control4)
            ' This single ImageButton entry sits before the ListBox and Panel entries. Its
            ' position in the list does not affect lookup, because the dictionary is keyed rather
            ' than ordered. It behaves exactly like the long ImageButton run that starts after the
            ' DropDownList entry.
            Me.__controlSkins(Me.__BuildControl__control5_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control5)
            ' Standard ListBox. The Anthem.ListBox entry further down is a separate class with its
            ' own builder, so settings changed here do not carry over to Anthem list boxes.
            Me.__controlSkins(Me.__BuildControl__control6_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ListBox), AddressOf Me.__BuildControl__control6)
            ' First of four Panel entries, each with its own builder. To change how one Panel
            ' variant looks, edit only the builder its key points to. The other three entries are
            ' unaffected.
            Me.__controlSkins(Me.__BuildControl__control7_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), AddressOf Me.__BuildControl__control7)
            Me.__controlSkins(Me.__BuildControl__control8_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), AddressOf Me.__BuildControl__control8)
            Me.__controlSkins(Me.__BuildControl__control9_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), AddressOf Me.__BuildControl__control9)
            Me.__controlSkins(Me.__BuildControl__control10_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), AddressOf Me.__BuildControl__control10)
            ' First of four Label entries. As with the Panels, the shared type means each key must
            ' stay unique when case is ignored. If two keys collided, the later line would win,
            ' and the earlier Label variant would silently stop being applied.
            Me.__controlSkins(Me.__BuildControl__control11_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), AddressOf Me.__BuildControl__control11)
            Me.__controlSkins(Me.__BuildControl__control12_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), AddressOf Me.__BuildControl__control12)
            Me.__controlSkins(Me.__BuildControl__control13_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), AddressOf Me.__BuildControl__control13)
            Me.__controlSkins(Me.__BuildControl__control14_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), AddressOf Me.__BuildControl__control14)
            ' Two TextBox entries, one fewer than the three registered for Anthem.TextBox. A style
            ' change meant for both families must be made in the builders on each side.
            Me.__controlSkins(Me.__BuildControl__control15_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.TextBox), AddressOf Me.__BuildControl__control15)
            Me.__controlSkins(Me.__BuildControl__control16_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.TextBox), AddressOf Me.__BuildControl__control16)
            ' The only standard DropDownList entry. Anthem.DropDownList has its own single entry
            ' later, so it is another pair that must be kept in step by hand if both should look
            ' alike.
            Me.__controlSkins(Me.__BuildControl__control17_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.DropDownList), AddressOf Me.__BuildControl__control17)
            ' This starts a run of 90 ImageButton entries, which with the earlier one make 91 for
            ' this type. Because they all share one type, each key must be unique when case is
            ' ignored. A new entry needs both a fresh key and a builder. Adding entries beyond the
            ' size given to the table only makes it grow and does not change how lookups behave.
            Me.__controlSkins(Me.__BuildControl__control18_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control18)
            Me.__controlSkins(Me.__BuildControl__control19_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control19)
            Me.__controlSkins(Me.__BuildControl__control20_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control20)
            Me.__controlSkins(Me.__BuildControl__control21_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control21)
            Me.__controlSkins(Me.__BuildControl__control22_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control22)
            Me.__controlSkins(Me.__BuildControl__control23_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control23)
            Me.__controlSkins(Me.__BuildControl__control24_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control24)
            Me.__controlSkins(Me.__BuildControl__control25_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control25)
            Me.__controlSkins(Me.__BuildControl__control26_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control26)
            Me.__controlSkins(Me.__BuildControl__control27_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control27)
            Me.__controlSkins(Me.__BuildControl__control28_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control28)
            Me.__controlSkins(Me.__BuildControl__control29_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control29)
            Me.__controlSkins(Me.__BuildControl__control30_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control30)
            Me.__controlSkins(Me.__BuildControl__control31_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control31)
            Me.__controlSkins(Me.__BuildControl__control32_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control32)
            Me.__controlSkins(Me.__BuildControl__control33_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control33)
            Me.__controlSkins(Me.__BuildControl__control34_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control34)
            Me.__controlSkins(Me.__BuildControl__control35_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control35)
            Me.__controlSkins(Me.__BuildControl__control36_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control36)
            Me.__controlSkins(Me.__BuildControl__control37_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control37)
            Me.__controlSkins(Me.__BuildControl__control38_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control38)
            Me.__controlSkins(Me.__BuildControl__control39_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control39)
            Me.__controlSkins(Me.__BuildControl__control40_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control40)
            Me.__controlSkins(Me.__BuildControl__control41_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control41)
            Me.__controlSkins(Me.__BuildControl__control42_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control42)
            Me.__controlSkins(Me.__BuildControl__control43_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control43)
            Me.__controlSkins(Me.__BuildControl__control44_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control44)
            Me.__controlSkins(Me.__BuildControl__control45_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control45)
            Me.__controlSkins(Me.__BuildControl__control46_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control46)
            Me.__controlSkins(Me.__BuildControl__control47_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control47)
            Me.__controlSkins(Me.__BuildControl__control48_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control48)
            Me.__controlSkins(Me.__BuildControl__control49_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control49)
            Me.__controlSkins(Me.__BuildControl__control50_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control50)
            Me.__controlSkins(Me.__BuildControl__control51_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control51)
            Me.__controlSkins(Me.__BuildControl__control52_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control52)
            Me.__controlSkins(Me.__BuildControl__control53_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control53)
            Me.__controlSkins(Me.__BuildControl__control54_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control54)
            Me.__controlSkins(Me.__BuildControl__control55_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control55)
            Me.__controlSkins(Me.__BuildControl__control56_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control56)
            Me.__controlSkins(Me.__BuildControl__control57_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control57)
            Me.__controlSkins(Me.__BuildControl__control58_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control58)
            Me.__controlSkins(Me.__BuildControl__control59_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control59)
            ' The entries in this run are independent of each other. Removing one line leaves the
            ' rest in place, and a control whose key is no longer in the table simply receives no
            ' skin from this theme.
            Me.__controlSkins(Me.__BuildControl__control60_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control60)
            Me.__controlSkins(Me.__BuildControl__control61_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control61)
            Me.__controlSkins(Me.__BuildControl__control62_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control62)
            Me.__controlSkins(Me.__BuildControl__control63_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control63)
            Me.__controlSkins(Me.__BuildControl__control64_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control64)
            Me.__controlSkins(Me.__BuildControl__control65_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control65)
            Me.__controlSkins(Me.__BuildControl__control66_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control66)
            Me.__controlSkins(Me.__BuildControl__control67_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control67)
            Me.__controlSkins(Me.__BuildControl__control68_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control68)
            Me.__controlSkins(Me.__BuildControl__control69_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control69)
            Me.__controlSkins(Me.__BuildControl__control70_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control70)
            Me.__controlSkins(Me.__BuildControl__control71_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control71)
            Me.__controlSkins(Me.__BuildControl__control72_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control72)
            Me.__controlSkins(Me.__BuildControl__control73_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control73)
            Me.__controlSkins(Me.__BuildControl__control74_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control74)
            Me.__controlSkins(Me.__BuildControl__control75_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control75)
            Me.__controlSkins(Me.__BuildControl__control76_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control76)
            Me.__controlSkins(Me.__BuildControl__control77_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control77)
            Me.__controlSkins(Me.__BuildControl__control78_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control78)
            Me.__controlSkins(Me.__BuildControl__control79_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control79)
            Me.__controlSkins(Me.__BuildControl__control80_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control80)
            Me.__controlSkins(Me.__BuildControl__control81_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control81)
            Me.__controlSkins(Me.__BuildControl__control82_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control82)
            Me.__controlSkins(Me.__BuildControl__control83_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control83)
            Me.__controlSkins(Me.__BuildControl__control84_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control84)
            Me.__controlSkins(Me.__BuildControl__control85_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control85)
            Me.__controlSkins(Me.__BuildControl__control86_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control86)
            Me.__controlSkins(Me.__BuildControl__control87_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control87)
            Me.__controlSkins(Me.__BuildControl__control88_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control88)
            Me.__controlSkins(Me.__BuildControl__control89_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control89)
            Me.__controlSkins(Me.__BuildControl__control90_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control90)
            Me.__controlSkins(Me.__BuildControl__control91_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control91)
            Me.__controlSkins(Me.__BuildControl__control92_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control92)
            Me.__controlSkins(Me.__BuildControl__control93_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control93)
            Me.__controlSkins(Me.__BuildControl__control94_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control94)
            Me.__controlSkins(Me.__BuildControl__control95_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control95)
            Me.__controlSkins(Me.__BuildControl__control96_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control96)
            Me.__controlSkins(Me.__BuildControl__control97_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control97)
            Me.__controlSkins(Me.__BuildControl__control98_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control98)
            Me.__controlSkins(Me.__BuildControl__control99_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control99)
            Me.__controlSkins(Me.__BuildControl__control100_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control100)
            Me.__controlSkins(Me.__BuildControl__control101_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control101)
            Me.__controlSkins(Me.__BuildControl__control102_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control102)
            Me.__controlSkins(Me.__BuildControl__control103_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control103)
            Me.__controlSkins(Me.__BuildControl__control104_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control104)
            Me.__controlSkins(Me.__BuildControl__control105_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control105)
            Me.__controlSkins(Me.__BuildControl__control106_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control106)
            ' This is the last entry of the standard ImageButton run. Any new standard ImageButton
            ' entry can go anywhere in the constructor, as long as it comes after the table is
            ' created.
            Me.__controlSkins(Me.__BuildControl__control107_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), AddressOf Me.__BuildControl__control107)
            ' GridView is the first composite control registered. The builder numbering jumps from
            ' 108 to 115 after it, and similar jumps follow Menu, the WebPartZone entries,
            ' FilterTextBox and several Anthem grids. The numbers are only labels, because each
            ' line pairs its own key with its own builder, so the gaps have no effect on lookup.
            Me.__controlSkins(Me.__BuildControl__control108_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.GridView), AddressOf Me.__BuildControl__control108)
            ' The only Menu entry. Its builder is reached only through this key, so a Menu whose
            ' key finds no match here keeps its declared appearance.
            Me.__controlSkins(Me.__BuildControl__control115_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Menu), AddressOf Me.__BuildControl__control115)
            ' First of two WebPartZone entries. They share a type, so the two keys must differ
            ' when case is ignored. Otherwise the second line would replace this one, and only one
            ' zone appearance would remain.
            Me.__controlSkins(Me.__BuildControl__control119_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), AddressOf Me.__BuildControl__control119)
            Me.__controlSkins(Me.__BuildControl__control131_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), AddressOf Me.__BuildControl__control131)
            ' From here, the entries target Anthem types. Lookup uses the exact control type, so a
            ' control declared as Anthem.ListBox receives only this entry's settings and never the
            ' standard ListBox ones.
            Me.__controlSkins(Me.__BuildControl__control143_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ListBox), AddressOf Me.__BuildControl__control143)
            ' Four Anthem.Panel entries, matching the count of standard Panel entries earlier. The
            ' two sets are independent, so changes made to one set's builders do not reach the
            ' other.
            Me.__controlSkins(Me.__BuildControl__control144_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Panel), AddressOf Me.__BuildControl__control144)
            Me.__controlSkins(Me.__BuildControl__control145_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Panel), AddressOf Me.__BuildControl__control145)
            Me.__controlSkins(Me.__BuildControl__control146_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Panel), AddressOf Me.__BuildControl__control146)
            Me.__controlSkins(Me.__BuildControl__control147_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Panel), AddressOf Me.__BuildControl__control147)
            ' Four Anthem.Label entries, again one set for each family. Keys here and the standard
            ' Label keys can coexist because they are separate table entries, provided no two keys
            ' anywhere in the table are equal when case is ignored.
            Me.__controlSkins(Me.__BuildControl__control148_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Label), AddressOf Me.__BuildControl__control148)
            Me.__controlSkins(Me.__BuildControl__control149_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Label), AddressOf Me.__BuildControl__control149)
            Me.__controlSkins(Me.__BuildControl__control150_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Label), AddressOf Me.__BuildControl__control150)
            Me.__controlSkins(Me.__BuildControl__control151_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Label), AddressOf Me.__BuildControl__control151)
            ' Three Anthem.TextBox entries. The table is a single dictionary for all types, so
            ' these keys must also differ from every other key, not just from the other TextBox
            ' keys.
            Me.__controlSkins(Me.__BuildControl__control152_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.TextBox), AddressOf Me.__BuildControl__control152)
            Me.__controlSkins(Me.__BuildControl__control153_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.TextBox), AddressOf Me.__BuildControl__control153)
            Me.__controlSkins(Me.__BuildControl__control154_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.TextBox), AddressOf Me.__BuildControl__control154)
            ' AnthemExtensions.TextBox is a different class from Anthem.TextBox, so exact-type
            ' lookup needs this separate entry. Without it, controls of this class would get no
            ' skin from this theme.
            Me.__controlSkins(Me.__BuildControl__control155_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.AnthemExtensions.TextBox), AddressOf Me.__BuildControl__control155)
            ' The only FilterTextBox entry. Its builder numbering is followed by a jump to 159,
            ' which, like the other gaps, has no bearing on how entries are found.
            Me.__controlSkins(Me.__BuildControl__control156_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.AnthemExtensions.FilterTextBox), AddressOf Me.__BuildControl__control156)
            ' The single Anthem.DropDownList entry, the counterpart of the standard DropDownList
            ' one above.
            Me.__controlSkins(Me.__BuildControl__control159_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.DropDownList), AddressOf Me.__BuildControl__control159)
            ' This starts the largest group in the table, 103 Anthem.ImageButton entries running
            ' to just before the Anthem.Image entries. Together with the 91 standard ImageButton
            ' entries, image buttons account for most of the 243 registrations.
            Me.__controlSkins(Me.__BuildControl__control160_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control160)
            Me.__controlSkins(Me.__BuildControl__control161_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control161)
            Me.__controlSkins(Me.__BuildControl__control162_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control162)
            Me.__controlSkins(Me.__BuildControl__control163_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control163)
            Me.__controlSkins(Me.__BuildControl__control164_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control164)
            Me.__controlSkins(Me.__BuildControl__control165_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control165)
            Me.__controlSkins(Me.__BuildControl__control166_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control166)
            Me.__controlSkins(Me.__BuildControl__control167_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control167)
            Me.__controlSkins(Me.__BuildControl__control168_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control168)
            Me.__controlSkins(Me.__BuildControl__control169_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control169)
            Me.__controlSkins(Me.__BuildControl__control170_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control170)
            Me.__controlSkins(Me.__BuildControl__control171_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control171)
            Me.__controlSkins(Me.__BuildControl__control172_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control172)
            Me.__controlSkins(Me.__BuildControl__control173_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control173)
            Me.__controlSkins(Me.__BuildControl__control174_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control174)
            Me.__controlSkins(Me.__BuildControl__control175_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control175)
            Me.__controlSkins(Me.__BuildControl__control176_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control176)
            Me.__controlSkins(Me.__BuildControl__control177_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control177)
            Me.__controlSkins(Me.__BuildControl__control178_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control178)
            Me.__controlSkins(Me.__BuildControl__control179_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control179)
            Me.__controlSkins(Me.__BuildControl__control180_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control180)
            Me.__controlSkins(Me.__BuildControl__control181_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control181)
            Me.__controlSkins(Me.__BuildControl__control182_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control182)
            Me.__controlSkins(Me.__BuildControl__control183_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control183)
            Me.__controlSkins(Me.__BuildControl__control184_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control184)
            Me.__controlSkins(Me.__BuildControl__control185_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control185)
            Me.__controlSkins(Me.__BuildControl__control186_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control186)
            Me.__controlSkins(Me.__BuildControl__control187_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control187)
            Me.__controlSkins(Me.__BuildControl__control188_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control188)
            Me.__controlSkins(Me.__BuildControl__control189_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control189)
            Me.__controlSkins(Me.__BuildControl__control190_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control190)
            Me.__controlSkins(Me.__BuildControl__control191_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control191)
            Me.__controlSkins(Me.__BuildControl__control192_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control192)
            Me.__controlSkins(Me.__BuildControl__control193_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control193)
            Me.__controlSkins(Me.__BuildControl__control194_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control194)
            Me.__controlSkins(Me.__BuildControl__control195_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control195)
            Me.__controlSkins(Me.__BuildControl__control196_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control196)
            Me.__controlSkins(Me.__BuildControl__control197_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control197)
            Me.__controlSkins(Me.__BuildControl__control198_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control198)
            Me.__controlSkins(Me.__BuildControl__control199_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control199)
            Me.__controlSkins(Me.__BuildControl__control200_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control200)
            Me.__controlSkins(Me.__BuildControl__control201_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control201)
            Me.__controlSkins(Me.__BuildControl__control202_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control202)
            Me.__controlSkins(Me.__BuildControl__control203_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control203)
            Me.__controlSkins(Me.__BuildControl__control204_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control204)
            Me.__controlSkins(Me.__BuildControl__control205_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control205)
            Me.__controlSkins(Me.__BuildControl__control206_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control206)
            Me.__controlSkins(Me.__BuildControl__control207_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control207)
            Me.__controlSkins(Me.__BuildControl__control208_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control208)
            Me.__controlSkins(Me.__BuildControl__control209_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control209)
            Me.__controlSkins(Me.__BuildControl__control210_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control210)
            ' Inside this run, each builder is reached only through its own key. Pointing two
            ' lines' AddressOf at the same builder would be allowed, and both keys would then
            ' apply identical settings.
            Me.__controlSkins(Me.__BuildControl__control211_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control211)
            Me.__controlSkins(Me.__BuildControl__control212_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control212)
            Me.__controlSkins(Me.__BuildControl__control213_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control213)
            Me.__controlSkins(Me.__BuildControl__control214_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control214)
            Me.__controlSkins(Me.__BuildControl__control215_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control215)
            Me.__controlSkins(Me.__BuildControl__control216_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control216)
            Me.__controlSkins(Me.__BuildControl__control217_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control217)
            Me.__controlSkins(Me.__BuildControl__control218_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control218)
            Me.__controlSkins(Me.__BuildControl__control219_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control219)
            Me.__controlSkins(Me.__BuildControl__control220_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control220)
            Me.__controlSkins(Me.__BuildControl__control221_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control221)
            Me.__controlSkins(Me.__BuildControl__control222_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control222)
            Me.__controlSkins(Me.__BuildControl__control223_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control223)
            Me.__controlSkins(Me.__BuildControl__control224_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control224)
            Me.__controlSkins(Me.__BuildControl__control225_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control225)
            Me.__controlSkins(Me.__BuildControl__control226_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control226)
            Me.__controlSkins(Me.__BuildControl__control227_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control227)
            Me.__controlSkins(Me.__BuildControl__control228_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control228)
            Me.__controlSkins(Me.__BuildControl__control229_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control229)
            Me.__controlSkins(Me.__BuildControl__control230_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control230)
            Me.__controlSkins(Me.__BuildControl__control231_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control231)
            Me.__controlSkins(Me.__BuildControl__control232_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control232)
            Me.__controlSkins(Me.__BuildControl__control233_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control233)
            Me.__controlSkins(Me.__BuildControl__control234_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control234)
            Me.__controlSkins(Me.__BuildControl__control235_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control235)
            Me.__controlSkins(Me.__BuildControl__control236_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control236)
            Me.__controlSkins(Me.__BuildControl__control237_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control237)
            Me.__controlSkins(Me.__BuildControl__control238_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control238)
            Me.__controlSkins(Me.__BuildControl__control239_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control239)
            Me.__controlSkins(Me.__BuildControl__control240_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control240)
            Me.__controlSkins(Me.__BuildControl__control241_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control241)
            Me.__controlSkins(Me.__BuildControl__control242_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control242)
            Me.__controlSkins(Me.__BuildControl__control243_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control243)
            Me.__controlSkins(Me.__BuildControl__control244_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control244)
            Me.__controlSkins(Me.__BuildControl__control245_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control245)
            Me.__controlSkins(Me.__BuildControl__control246_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control246)
            Me.__controlSkins(Me.__BuildControl__control247_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control247)
            Me.__controlSkins(Me.__BuildControl__control248_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control248)
            Me.__controlSkins(Me.__BuildControl__control249_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control249)
            Me.__controlSkins(Me.__BuildControl__control250_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control250)
            Me.__controlSkins(Me.__BuildControl__control251_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control251)
            Me.__controlSkins(Me.__BuildControl__control252_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control252)
            Me.__controlSkins(Me.__BuildControl__control253_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control253)
            Me.__controlSkins(Me.__BuildControl__control254_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control254)
            Me.__controlSkins(Me.__BuildControl__control255_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control255)
            Me.__controlSkins(Me.__BuildControl__control256_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control256)
            Me.__controlSkins(Me.__BuildControl__control257_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control257)
            Me.__controlSkins(Me.__BuildControl__control258_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control258)
            Me.__controlSkins(Me.__BuildControl__control259_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control259)
            Me.__controlSkins(Me.__BuildControl__control260_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control260)
            Me.__controlSkins(Me.__BuildControl__control261_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control261)
            ' This is the last Anthem.ImageButton entry. Removing lines anywhere in this run does
            ' not shift or renumber the others, since each key and builder pair stands alone.
            Me.__controlSkins(Me.__BuildControl__control262_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.ImageButton), AddressOf Me.__BuildControl__control262)
            ' First of four Anthem.Image entries, mirroring the two standard Image entries at the
            ' top, but with a separate set of keys and builders.
            Me.__controlSkins(Me.__BuildControl__control263_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Image), AddressOf Me.__BuildControl__control263)
            Me.__controlSkins(Me.__BuildControl__control264_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Image), AddressOf Me.__BuildControl__control264)
            Me.__controlSkins(Me.__BuildControl__control265_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Image), AddressOf Me.__BuildControl__control265)
            Me.__controlSkins(Me.__BuildControl__control266_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.Image), AddressOf Me.__BuildControl__control266)
            ' Anthem.GridView, followed by a numbering jump of seven to the
            ' AnthemExtensions.GridView entry. Like the standard GridView, it has its own single
            ' builder.
            Me.__controlSkins(Me.__BuildControl__control267_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.GridView), AddressOf Me.__BuildControl__control267)
            ' AnthemExtensions.GridView is a separate class from Anthem.GridView. Exact-type
            ' lookup means each needs its own entry, and neither entry is used for the other
            ' class.
            Me.__controlSkins(Me.__BuildControl__control274_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.AnthemExtensions.GridView), AddressOf Me.__BuildControl__control274)
            ' The only DetailsView entry, the Anthem class in this case. A standard DetailsView
            ' would find no entry for its type in this table.
            Me.__controlSkins(Me.__BuildControl__control281_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.DetailsView), AddressOf Me.__BuildControl__control281)
            ' The only DataList entry, also the Anthem class. It is followed by the check box and
            ' radio button entries.
            Me.__controlSkins(Me.__BuildControl__control288_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.DataList), AddressOf Me.__BuildControl__control288)
            ' Anthem.CheckBox appears twice, here and in the last registration. As with the other
            ' shared types, the two keys must differ when case is ignored, or the last line would
            ' replace this one.
            Me.__controlSkins(Me.__BuildControl__control289_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.CheckBox), AddressOf Me.__BuildControl__control289)
            ' AnthemExtensions.CheckBox gets its own single entry, separate from both
            ' Anthem.CheckBox entries.
            Me.__controlSkins(Me.__BuildControl__control290_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.AnthemExtensions.CheckBox), AddressOf Me.__BuildControl__control290)
            ' Radio buttons follow the same pattern as check boxes, with one entry for the Anthem
            ' class and one for the AnthemExtensions class.
            Me.__controlSkins(Me.__BuildControl__control291_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.RadioButton), AddressOf Me.__BuildControl__control291)
            Me.__controlSkins(Me.__BuildControl__control292_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.AnthemExtensions.RadioButton), AddressOf Me.__BuildControl__control292)
            ' The list forms come next, with one CheckBoxList entry and one RadioButtonList entry,
            ' both Anthem classes.
            Me.__controlSkins(Me.__BuildControl__control293_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.CheckBoxList), AddressOf Me.__BuildControl__control293)
            Me.__controlSkins(Me.__BuildControl__control294_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.RadioButtonList), AddressOf Me.__BuildControl__control294)
            ' This last entry brings the total to 243, the same number given to the table when it
            ' was created. It is the second Anthem.CheckBox entry.
            Me.__controlSkins(Me.__BuildControl__control295_skinKey) = New System.Web.UI.ControlSkin(GetType(Global.Anthem.CheckBox), AddressOf Me.__BuildControl__control295)
            ' __initialized is Shared, so it is one flag for all instances of this theme. The
            ' first instance to finish filling its own table sets it to True, and every later
            ' instance finds it already True and skips the assignment. Each instance still builds
            ' its own table and stylesheet array above, whatever the flag holds.
            If Not GREEN_EN.__initialized Then
                GREEN_EN.__initialized = True
            End If
        End Sub
    End Class
End Namespace
