Imports ASP.Resources
Namespace Global.ASP
    Partial Public Class CREME_EN
        Inherits System.Web.UI.PageTheme

        ''' <summary>
        ''' This constructor only fills the lookup table. AddressOf captures each builder without
        ''' running it. A builder runs later, once for each control that picks up its skin, so a
        ''' fault inside a builder shows up on the page that uses that skin, not here.
        ''' DebuggerNonUserCode lets the debugger step over this body when only user code is being
        ''' debugged.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            ' The capacity of 243 equals the number of registrations that follow (108 through 350,
            ' one per line). It is only a sizing hint, so a mismatch after adding or removing
            ' entries costs some resizing and nothing else. A size this large also makes
            ' HybridDictionary start as a hashtable rather than a small list.
            __controlSkins = New System.Collections.Specialized.HybridDictionary(243, True)
            ' The theme links exactly these two stylesheets, in this order. A new .css file added
            ' to the theme folder needs its own entry here before this class will link it. Because
            ' the sheets load in array order, a rule in the second sheet beats a rule of equal
            ' specificity in the first. The "~/" prefix resolves against the application root, not
            ' the current page, so the paths hold from any folder depth. The framework can only
            ' add these links to a page whose head element has runat="server". The second file
            ' shares its name with the Privetec.Web.Controls.Choices assembly that Panels.skin
            ' registers under the cc2 prefix.
            Me.__linkedStyleSheets = New String() {"~/App_Themes/CREME_EN/creme.css", "~/App_Themes/CREME_EN/Privetec.Web.Controls.Choices.css"}
            ' Each entry is keyed by a skin key that pairs a control type with a SkinID. Entries
            ' are stored through the indexer, so a repeated key replaces the earlier entry without
            ' any error, and the earlier builder then never runs. Every key in this list must
            ' therefore stay distinct.
            __controlSkins(__BuildControl__control2_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Image), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control2))
            ' A type can have several skins here, but only one default skin, the one with an empty
            ' SkinID. The key combines type and SkinID, so a second default for Image would
            ' replace the first. A control gets a named skin only when its SkinID matches one of
            ' these keys exactly. The framework allows SkinID to be set no later than the page's
            ' PreInit stage.
            __controlSkins(__BuildControl__control3_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Image), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control3))
            ' LoginStatus has a single entry. A LoginStatus whose SkinID matches no key here
            ' renders without any settings from this theme.
            __controlSkins(__BuildControl__control4_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.LoginStatus), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control4))
            ' This ImageButton entry sits apart from the block starting at 124. Its place in the
            ' list has no effect, because lookup is by key alone and not by order of registration.
            __controlSkins(__BuildControl__control5_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control5))
            ' ListBox has a single skin here, and Anthem.ListBox has its own single entry among
            ' the Anthem registrations further down. One delegate serves every matching list box.
            ' A change to this builder's settings therefore reaches every plain ListBox with the
            ' same SkinID on every page that uses this theme. A page can step out only by giving
            ' the control another SkinID or by setting EnableTheming to False.
            __controlSkins(__BuildControl__control6_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ListBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control6))
            ' These four Panel entries are separate skins of one type, told apart only by SkinID.
            ' A panel skin that sets nothing but CssClass, as the zona entries in Panels.skin do
            ' (for example zona1_selected or zona2_fila_par), gets its whole look from the class
            ' rules in the stylesheets linked above. Dropping either sheet from that array leaves
            ' such panels unstyled while the skin still applies.
            __controlSkins(__BuildControl__control7_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control7))
            ' Each Panel line needs a key field of its own. Suppose this line were copied from the
            ' one above and kept the control7 key. This builder would then replace the earlier one
            ' under that key. Panels asking for the earlier SkinID would quietly get this
            ' builder's settings, and panels asking for the SkinID meant for this builder would
            ' find no entry at all.
            __controlSkins(__BuildControl__control8_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control8))
            ' The ControlSkin stores both the Panel type and the delegate. GetType with a type
            ' name is resolved when the code compiles. If a control class is renamed, or its
            ' assembly stops being referenced, the build halts at its registration line instead of
            ' failing quietly when a page renders.
            __controlSkins(__BuildControl__control9_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control9))
            ' Last of the four standard Panel skins. EnableTheming is inherited from the parent
            ' unless a control sets it itself. So a Panel inside a container whose EnableTheming
            ' is False does not receive this skin, even when its SkinID matches the key.
            __controlSkins(__BuildControl__control10_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control10))
            ' Four Label skins are registered here, and Anthem.Label has its own four at 223. When
            ' this class serves as the page Theme, values a skin sets replace the same properties
            ' declared on the control in markup. When it serves as a StyleSheetTheme, the markup
            ' values win.
            __controlSkins(__BuildControl__control11_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control11))
            ' The builder captured here does not run while the table is filled. Under a page Theme
            ' it runs for each matching Label as that control initialises, which comes before the
            ' page's Load stage. A property that page code sets in Load or later therefore
            ' replaces the value the builder wrote.
            __controlSkins(__BuildControl__control12_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control12))
            ' A Label with an empty SkinID is matched only by a default skin of that type. If none
            ' of these four Label keys carries an empty SkinID, a label without one takes nothing
            ' from this theme and keeps whatever its markup and code give it.
            __controlSkins(__BuildControl__control13_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control13))
            ' Fourth and last standard Label skin. Every type shares the one __controlSkins table.
            ' The Label skins are kept apart from the Anthem.Label skins only by the type inside
            ' each key, so the same SkinID may be used once under each type without a clash.
            __controlSkins(__BuildControl__control14_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control14))
            ' The two TextBox skins here and the three Anthem.TextBox skins at 227 form separate
            ' sets. Editing one set leaves the other type's look unchanged.
            __controlSkins(__BuildControl__control15_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control15))
            ' Second and last standard TextBox skin. Type and SkinID must match together. A
            ' TextBox whose SkinID names a skin that exists only for Anthem.TextBox or
            ' AnthemExtensions.TextBox finds no entry under its own type, and it is left as its
            ' markup declares it.
            __controlSkins(__BuildControl__control16_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control16))
            ' DropDownList has one skin here. Anthem.DropDownList gets its own entry at 232.
            __controlSkins(__BuildControl__control17_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.DropDownList), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control17))
            ' Standard ImageButton skins run from here to 213. That is 90 entries, which with the
            ' one at 111 makes 91 for this type. Their position in the list does not matter for
            ' lookup, because only the key decides which skin a control gets. With this many
            ' entries of one type, a copied line that keeps an old key is the easy way to
            ' overwrite a skin without noticing.
            __controlSkins(__BuildControl__control18_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control18))
            ' Second of the 90 standard ImageButton entries. The builder numbers in this block run
            ' from 18 to 107, and 107 - 18 + 1 = 90. An entry's position in the block is therefore
            ' its builder number minus 17, so builder 19 here is the second.
            __controlSkins(__BuildControl__control19_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control19))
            __controlSkins(__BuildControl__control20_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control20))
            __controlSkins(__BuildControl__control21_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control21))
            __controlSkins(__BuildControl__control22_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control22))
            __controlSkins(__BuildControl__control23_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control23))
            ' The delegate type fixes each builder's shape: it takes the control being skinned and
            ' returns a Control. The framework calls it through the ControlSkin when a control is
            ' themed, so the builder sees only the controls whose type and SkinID produce this
            ' line's key.
            __controlSkins(__BuildControl__control24_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control24))
            __controlSkins(__BuildControl__control25_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control25))
            __controlSkins(__BuildControl__control26_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control26))
            __controlSkins(__BuildControl__control27_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control27))
            __controlSkins(__BuildControl__control28_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control28))
            ' For an ImageButton created in code rather than markup, SkinID has to be set before
            ' the control is added to a Controls collection. The skin is looked up as the control
            ' joins the page, so a SkinID set afterwards comes too late to bring in a builder such
            ' as this one.
            __controlSkins(__BuildControl__control29_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control29))
            __controlSkins(__BuildControl__control30_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control30))
            __controlSkins(__BuildControl__control31_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control31))
            __controlSkins(__BuildControl__control32_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control32))
            __controlSkins(__BuildControl__control33_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control33))
            ' Because the table is a hashtable at this size, finding a key costs about the same
            ' whether this block holds 90 entries or many more. Growing the block adds memory and
            ' construction time, but it does not slow the look-up done for each control.
            __controlSkins(__BuildControl__control34_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control34))
            __controlSkins(__BuildControl__control35_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control35))
            __controlSkins(__BuildControl__control36_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control36))
            __controlSkins(__BuildControl__control37_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control37))
            __controlSkins(__BuildControl__control38_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control38))
            ' Every key field in this block must equal the key the framework builds from a
            ' control's runtime type and its SkinID. A key made any other way is still stored
            ' without complaint, but no control ever produces it, so its builder would simply
            ' never run.
            __controlSkins(__BuildControl__control39_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control39))
            __controlSkins(__BuildControl__control40_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control40))
            __controlSkins(__BuildControl__control41_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control41))
            __controlSkins(__BuildControl__control42_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control42))
            __controlSkins(__BuildControl__control43_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control43))
            ' One builder per key serves every page that uses this theme. Two pages that give an
            ' ImageButton the same SkinID get identical settings. There is no per-page copy of a
            ' skin, and a change here shows on all of them together.
            __controlSkins(__BuildControl__control44_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control44))
            __controlSkins(__BuildControl__control45_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control45))
            __controlSkins(__BuildControl__control46_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control46))
            __controlSkins(__BuildControl__control47_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control47))
            __controlSkins(__BuildControl__control48_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control48))
            ' Builder 49 is the 32nd entry of this block. The two image-button blocks together
            ' hold 91 + 103 = 194 of the 243 registrations, so about four entries in five in this
            ' table are skins for one of the two image-button types.
            __controlSkins(__BuildControl__control49_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control49))
            __controlSkins(__BuildControl__control50_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control50))
            __controlSkins(__BuildControl__control51_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control51))
            __controlSkins(__BuildControl__control52_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control52))
            __controlSkins(__BuildControl__control53_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control53))
            ' An ImageButton in a master page is matched against these same keys. The master page
            ' and the content page render as one page under one theme, so a SkinID used in the
            ' master page needs its entry here just as one used in a content page does.
            __controlSkins(__BuildControl__control54_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control54))
            __controlSkins(__BuildControl__control55_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control55))
            __controlSkins(__BuildControl__control56_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control56))
            __controlSkins(__BuildControl__control57_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control57))
            __controlSkins(__BuildControl__control58_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control58))
            ' Setting EnableTheming to False on one ImageButton keeps this and every other skin
            ' away from it, even when its SkinID matches a key here. Other image buttons on the
            ' same page are still skinned.
            __controlSkins(__BuildControl__control59_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control59))
            __controlSkins(__BuildControl__control60_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control60))
            __controlSkins(__BuildControl__control61_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control61))
            __controlSkins(__BuildControl__control62_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control62))
            __controlSkins(__BuildControl__control63_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control63))
            ' An ImageButton declared inside a user control is skinned like one declared on the
            ' page itself, since it joins the same control tree. Only turning theming off on the
            ' user control or on the button stops that.
            __controlSkins(__BuildControl__control64_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control64))
            __controlSkins(__BuildControl__control65_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control65))
            __controlSkins(__BuildControl__control66_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control66))
            __controlSkins(__BuildControl__control67_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control67))
            __controlSkins(__BuildControl__control68_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control68))
            ' Under a StyleSheetTheme the builder still runs for a matching ImageButton, but it
            ' runs before the values from the tag are applied. Any property set both by the skin
            ' and in the tag therefore ends up with the tag's value.
            __controlSkins(__BuildControl__control69_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control69))
            __controlSkins(__BuildControl__control70_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control70))
            __controlSkins(__BuildControl__control71_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control71))
            __controlSkins(__BuildControl__control72_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control72))
            __controlSkins(__BuildControl__control73_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control73))
            ' The same SkinID may be used on an ImageButton and on, say, a Label; each control
            ' finds its skin under its own type. A SkinID value names a skin only in combination
            ' with a type, so choosing a SkinID for a new button means checking this ImageButton
            ' block, not the whole list.
            __controlSkins(__BuildControl__control74_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control74))
            __controlSkins(__BuildControl__control75_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control75))
            __controlSkins(__BuildControl__control76_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control76))
            __controlSkins(__BuildControl__control77_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control77))
            __controlSkins(__BuildControl__control78_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control78))
            ' Removing an entry from this block brings no error when a page runs. An ImageButton
            ' that still carries that SkinID simply renders without the skin's settings. Searching
            ' the pages for the SkinID before deleting a line is the way to see what depends on
            ' it.
            __controlSkins(__BuildControl__control79_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control79))
            __controlSkins(__BuildControl__control80_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control80))
            __controlSkins(__BuildControl__control81_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control81))
            __controlSkins(__BuildControl__control82_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control82))
            __controlSkins(__BuildControl__control83_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control83))
            ' Builder 84 is entry 67 of 90. Every entry in this block builds its ControlSkin with
            ' the ImageButton type. Keeping that type consistent with the type inside the key
            ' keeps each line describing one and the same kind of control.
            __controlSkins(__BuildControl__control84_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control84))
            __controlSkins(__BuildControl__control85_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control85))
            __controlSkins(__BuildControl__control86_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control86))
            __controlSkins(__BuildControl__control87_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control87))
            __controlSkins(__BuildControl__control88_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control88))
            ' After builder 89 the block still has 18 entries, builders 90 to 107. All of them are
            ' held by the table from the moment the theme object is built, whether or not a page
            ' uses their SkinIDs. An entry that no page asks for costs memory but changes no
            ' rendering.
            __controlSkins(__BuildControl__control89_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control89))
            __controlSkins(__BuildControl__control90_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control90))
            __controlSkins(__BuildControl__control91_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control91))
            __controlSkins(__BuildControl__control92_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control92))
            __controlSkins(__BuildControl__control93_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control93))
            ' The True passed when the table was created makes HybridDictionary compare string
            ' keys without regard to letter case. If the key fields are strings, two that differ
            ' only in case count as one key, and the later line would replace the earlier.
            __controlSkins(__BuildControl__control94_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control94))
            __controlSkins(__BuildControl__control95_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control95))
            __controlSkins(__BuildControl__control96_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control96))
            __controlSkins(__BuildControl__control97_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control97))
            __controlSkins(__BuildControl__control98_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control98))
            ' A later assignment under an equal key quietly replaces the earlier one. After
            ' editing this block, it is worth counting the distinct key fields it uses. As written
            ' that count is 90, one for each builder from 18 to 107.
            __controlSkins(__BuildControl__control99_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control99))
            __controlSkins(__BuildControl__control100_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control100))
            __controlSkins(__BuildControl__control101_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control101))
            ' Builder 102 is entry 85, so five standard ImageButton entries remain after it,
            ' builders 103 to 107.
            __controlSkins(__BuildControl__control102_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control102))
            __controlSkins(__BuildControl__control103_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control103))
            __controlSkins(__BuildControl__control104_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control104))
            __controlSkins(__BuildControl__control105_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control105))
            __controlSkins(__BuildControl__control106_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control106))
            ' Last standard ImageButton entry. Adding another skin for this type takes four steps:
            ' a new builder method, a new key field built from ImageButton and the new SkinID, a
            ' line in this block, and raising the capacity hint above by one so it keeps matching
            ' the number of registrations.
            __controlSkins(__BuildControl__control107_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control107))
            ' One skin covers the standard GridView. Anthem.GridView at 340 and
            ' AnthemExtensions.GridView at 341 are separate types and need their own entries.
            __controlSkins(__BuildControl__control108_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.GridView), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control108))
            ' Menu has a single skin, so any Menu whose SkinID matches no key here renders without
            ' theme settings.
            __controlSkins(__BuildControl__control115_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Menu), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control115))
            ' This entry and the one at 217 are the two WebPartZone skins. They differ only in
            ' SkinID, so their keys must stay distinct.
            __controlSkins(__BuildControl__control119_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control119))
            ' Second WebPartZone skin. Its builder runs once for each zone whose type and SkinID
            ' produce this key, not once for each web part inside the zone. The parts are separate
            ' controls, matched, if at all, by their own types and SkinIDs.
            __controlSkins(__BuildControl__control131_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control131))
            ' Skin lookup uses the control's own runtime type, not its base types. The Anthem and
            ' AnthemExtensions controls from here on therefore need entries of their own, even
            ' where a System.Web.UI.WebControls control of the same name already has one above.
            ' For example, a skin registered for Label never reaches an Anthem.Label.
            __controlSkins(__BuildControl__control143_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ListBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control143))
            ' The four Anthem.Panel entries, from here to 222, sit apart from the asp:Panel
            ' entries at 113 to 116. A panel keeps its skin only while its markup tag and its
            ' SkinID both match one of these registrations.
            __controlSkins(__BuildControl__control144_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control144))
            ' Second Anthem.Panel skin. An asp:Panel and an Anthem.Panel may carry the same SkinID
            ' on one page and still get different builders, because their keys differ in type even
            ' where the SkinIDs are equal.
            __controlSkins(__BuildControl__control145_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control145))
            ' Third Anthem.Panel skin. The builder receives the panel itself. Controls placed
            ' inside the panel are not covered by this key; each is looked up under its own type
            ' and SkinID.
            __controlSkins(__BuildControl__control146_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control146))
            ' Last Anthem.Panel skin, making four for this type, the same count as the standard
            ' Panel block. Equal counts do not prove the SkinIDs line up one to one. That rests on
            ' the key fields, which need checking pair by pair before a page swaps one panel type
            ' for the other.
            __controlSkins(__BuildControl__control147_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control147))
            ' The four Anthem.Label entries run to 226. As with the standard labels, the exact
            ' type of the control on the page decides which set applies.
            __controlSkins(__BuildControl__control148_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control148))
            ' Every GetType of an Anthem or AnthemExtensions type from here on needs the assembly
            ' that defines it to be referenced by the web project. Dropping that reference while
            ' any of these lines remains stops the whole theme from compiling, not just the lines
            ' for that type.
            __controlSkins(__BuildControl__control149_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control149))
            ' A Label inside a template, such as a column of a grid, is skinned each time a copy
            ' of the template is created and added to the page. This one builder can therefore run
            ' once per row for a single label written in markup.
            __controlSkins(__BuildControl__control150_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control150))
            ' Fourth Anthem.Label skin. Four standard and four Anthem labels make eight label
            ' entries in all. A SkinID may appear once under each of the two types; a second use
            ' under one type only replaces the first.
            __controlSkins(__BuildControl__control151_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control151))
            ' Three Anthem.TextBox entries run to 229. The AnthemExtensions.TextBox at 230 is
            ' matched on its own type and does not reuse any of these.
            __controlSkins(__BuildControl__control152_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control152))
            ' Second Anthem.TextBox skin. Three SkinIDs for this type need three distinct keys
            ' built with Anthem.TextBox. Reusing one of the two standard TextBox key fields here
            ' would put this builder where a standard TextBox skin was, instead of adding an
            ' Anthem one.
            __controlSkins(__BuildControl__control153_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control153))
            ' Third and last Anthem.TextBox skin. Across all three text box types there are 2 + 3
            ' + 1 = 6 skins. The FilterTextBox entry below adds a seventh that matches only its
            ' own type.
            __controlSkins(__BuildControl__control154_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control154))
            ' AnthemExtensions.TextBox has exactly one entry. A control of this type whose SkinID
            ' matches no key here gets nothing from this theme.
            __controlSkins(__BuildControl__control155_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control155))
            ' FilterTextBox is registered under its own AnthemExtensions type, so it shares no
            ' skin with either TextBox set.
            __controlSkins(__BuildControl__control156_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.FilterTextBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control156))
            ' This is the single skin for Anthem.DropDownList, the counterpart of 123 for the
            ' Anthem type.
            __controlSkins(__BuildControl__control159_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.DropDownList), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control159))
            ' Anthem.ImageButton skins run from here to 335, which is 103 entries (335 - 233 + 1).
            ' None of them is shared with the ImageButton entries above, since lookup matches the
            ' exact type. A page that swaps an asp:ImageButton for an Anthem one needs a matching
            ' Anthem.ImageButton skin with the same SkinID to keep its look.
            __controlSkins(__BuildControl__control160_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control160))
            ' Second of the 103 Anthem.ImageButton entries. Builder numbers here run from 160 to
            ' 262, so an entry's position in the block is its builder number minus 159; builder
            ' 161 is the second.
            __controlSkins(__BuildControl__control161_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control161))
            __controlSkins(__BuildControl__control162_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control162))
            __controlSkins(__BuildControl__control163_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control163))
            __controlSkins(__BuildControl__control164_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control164))
            __controlSkins(__BuildControl__control165_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control165))
            ' These Anthem.ImageButton skins apply on every page that uses this theme, whichever
            ' way the page selects it. A page that selects another theme, or none, does not use
            ' this table, and its buttons keep the look declared in their tags.
            __controlSkins(__BuildControl__control166_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control166))
            __controlSkins(__BuildControl__control167_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control167))
            __controlSkins(__BuildControl__control168_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control168))
            __controlSkins(__BuildControl__control169_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control169))
            __controlSkins(__BuildControl__control170_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control170))
            ' Each Anthem.ImageButton on a page costs one look-up by its key and, on a match, one
            ' builder call. A page holding twenty such buttons with SkinIDs from this block runs
            ' twenty builder calls, one for each button, even if all twenty share one SkinID.
            __controlSkins(__BuildControl__control171_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control171))
            __controlSkins(__BuildControl__control172_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control172))
            __controlSkins(__BuildControl__control173_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control173))
            __controlSkins(__BuildControl__control174_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control174))
            __controlSkins(__BuildControl__control175_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control175))
            ' An Anthem.ImageButton and a standard ImageButton sitting in one grid template are
            ' matched separately, each against its own block, even when the template gives them
            ' the same SkinID.
            __controlSkins(__BuildControl__control176_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control176))
            __controlSkins(__BuildControl__control177_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control177))
            __controlSkins(__BuildControl__control178_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control178))
            __controlSkins(__BuildControl__control179_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control179))
            __controlSkins(__BuildControl__control180_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control180))
            ' Keeping the two image-button blocks in step is manual. A SkinID added to the
            ' standard block gives nothing to an Anthem.ImageButton until a matching entry, with
            ' its own key field and builder, is added here as well, and the reverse holds too.
            __controlSkins(__BuildControl__control181_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control181))
            __controlSkins(__BuildControl__control182_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control182))
            __controlSkins(__BuildControl__control183_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control183))
            __controlSkins(__BuildControl__control184_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control184))
            __controlSkins(__BuildControl__control185_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control185))
            ' The delegate on each line is created when the theme object is built and is kept by
            ' the ControlSkin for as long as the table lives. It is the builder's code that runs
            ' later, so editing a builder takes effect without touching this line.
            __controlSkins(__BuildControl__control186_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control186))
            __controlSkins(__BuildControl__control187_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control187))
            __controlSkins(__BuildControl__control188_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control188))
            __controlSkins(__BuildControl__control189_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control189))
            __controlSkins(__BuildControl__control190_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control190))
            ' Builder 191 is the 32nd entry of this block. The number in a name plays no part in
            ' look-up; only the key on the line counts. The shared number on the key field and the
            ' builder is what shows a reader which two belong together.
            __controlSkins(__BuildControl__control191_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control191))
            __controlSkins(__BuildControl__control192_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control192))
            __controlSkins(__BuildControl__control193_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control193))
            __controlSkins(__BuildControl__control194_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control194))
            __controlSkins(__BuildControl__control195_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control195))
            ' Builder 196 is entry 37 of 103. Suppose a button keeps a SkinID from this block
            ' while its tag is changed to a plain ImageButton. It then drops out of these 103
            ' entries and is matched only against the 91 standard ImageButton entries.
            __controlSkins(__BuildControl__control196_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control196))
            __controlSkins(__BuildControl__control197_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control197))
            __controlSkins(__BuildControl__control198_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control198))
            __controlSkins(__BuildControl__control199_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control199))
            __controlSkins(__BuildControl__control200_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control200))
            __controlSkins(__BuildControl__control201_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control201))
            __controlSkins(__BuildControl__control202_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control202))
            __controlSkins(__BuildControl__control203_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control203))
            __controlSkins(__BuildControl__control204_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control204))
            __controlSkins(__BuildControl__control205_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control205))
            ' Changes to the tag's own properties do not affect the match. Whether a skin applies
            ' depends only on the type and the SkinID, so giving a button a new ID, CssClass or
            ' image in markup leaves its match with a key here unchanged.
            __controlSkins(__BuildControl__control206_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control206))
            __controlSkins(__BuildControl__control207_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control207))
            __controlSkins(__BuildControl__control208_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control208))
            __controlSkins(__BuildControl__control209_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control209))
            __controlSkins(__BuildControl__control210_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control210))
            ' Builder 211 is entry 52 of 103, the middle of the Anthem.ImageButton block, with 51
            ' entries before it and 51 after.
            __controlSkins(__BuildControl__control211_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control211))
            __controlSkins(__BuildControl__control212_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control212))
            __controlSkins(__BuildControl__control213_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control213))
            __controlSkins(__BuildControl__control214_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control214))
            __controlSkins(__BuildControl__control215_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control215))
            ' Builder 216 is entry 57 of 103, so 46 entries of this type remain after it, builders
            ' 217 to 262.
            __controlSkins(__BuildControl__control216_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control216))
            __controlSkins(__BuildControl__control217_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control217))
            __controlSkins(__BuildControl__control218_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control218))
            __controlSkins(__BuildControl__control219_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control219))
            __controlSkins(__BuildControl__control220_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control220))
            ' Within this block a SkinID can be used once only. Across the two image-button types
            ' the same SkinID may appear in both, since the keys differ in type. That is how an
            ' asp:ImageButton and an Anthem.ImageButton can be given matching looks.
            __controlSkins(__BuildControl__control221_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control221))
            __controlSkins(__BuildControl__control222_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control222))
            __controlSkins(__BuildControl__control223_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control223))
            __controlSkins(__BuildControl__control224_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control224))
            __controlSkins(__BuildControl__control225_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control225))
            __controlSkins(__BuildControl__control226_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control226))
            __controlSkins(__BuildControl__control227_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control227))
            __controlSkins(__BuildControl__control228_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control228))
            __controlSkins(__BuildControl__control229_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control229))
            __controlSkins(__BuildControl__control230_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control230))
            ' The capacity hint above should grow with this block so it keeps matching the
            ' registrations. For example, ten more Anthem.ImageButton skins would make 243 + 10 =
            ' 253 entries, and the hint would then be 253.
            __controlSkins(__BuildControl__control231_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control231))
            __controlSkins(__BuildControl__control232_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control232))
            __controlSkins(__BuildControl__control233_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control233))
            __controlSkins(__BuildControl__control234_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control234))
            __controlSkins(__BuildControl__control235_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control235))
            ' A SkinID that appears on a page but in no key of this block costs the page nothing
            ' beyond a failed look-up. The button then shows only what its tag and the page's code
            ' give it.
            __controlSkins(__BuildControl__control236_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control236))
            __controlSkins(__BuildControl__control237_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control237))
            __controlSkins(__BuildControl__control238_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control238))
            __controlSkins(__BuildControl__control239_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control239))
            __controlSkins(__BuildControl__control240_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control240))
            ' A builder gets the button after it has been created and before it renders, and under
            ' a page Theme it writes over what the tag declared. A page that needs one button to
            ' look different from the rest can give it another SkinID rather than editing this
            ' shared builder.
            __controlSkins(__BuildControl__control241_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control241))
            __controlSkins(__BuildControl__control242_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control242))
            __controlSkins(__BuildControl__control243_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control243))
            __controlSkins(__BuildControl__control244_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control244))
            __controlSkins(__BuildControl__control245_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control245))
            ' Builder 246 is entry 87, leaving 16 more Anthem.ImageButton entries, builders 247 to
            ' 262.
            __controlSkins(__BuildControl__control246_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control246))
            __controlSkins(__BuildControl__control247_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control247))
            __controlSkins(__BuildControl__control248_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control248))
            __controlSkins(__BuildControl__control249_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control249))
            ' Builder 250 is entry 91 of this block, where the Anthem set matches the whole
            ' standard ImageButton set in size. SkinIDs within one type must differ, so at least
            ' 103 - 91 = 12 of the Anthem.ImageButton SkinIDs can have no standard counterpart.
            __controlSkins(__BuildControl__control250_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control250))
            __controlSkins(__BuildControl__control251_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control251))
            __controlSkins(__BuildControl__control252_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control252))
            __controlSkins(__BuildControl__control253_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control253))
            __controlSkins(__BuildControl__control254_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control254))
            __controlSkins(__BuildControl__control255_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control255))
            ' Builder 256 is entry 97, so with six entries left the block reaches its 103 at
            ' builder 262.
            __controlSkins(__BuildControl__control256_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control256))
            __controlSkins(__BuildControl__control257_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control257))
            __controlSkins(__BuildControl__control258_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control258))
            __controlSkins(__BuildControl__control259_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control259))
            __controlSkins(__BuildControl__control260_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control260))
            __controlSkins(__BuildControl__control261_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control261))
            ' Last Anthem.ImageButton entry, builder 262. It closes the block at 103 entries and
            ' brings the image buttons of both types to 194 of the 243 registrations.
            __controlSkins(__BuildControl__control262_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control262))
            ' Four Anthem.Image skins run to 339. They are separate from the two Image skins at
            ' 108 and 109.
            __controlSkins(__BuildControl__control263_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control263))
            ' Second Anthem.Image skin. An asp:Image and an Anthem.Image may share a SkinID
            ' freely, since each key carries its own type and the two never collide.
            __controlSkins(__BuildControl__control264_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control264))
            ' Third Anthem.Image skin. There are 2 standard and 4 Anthem image skins, six in all.
            ' An asp:Image changed to an Anthem.Image keeps its look only if its SkinID is also
            ' among these four.
            __controlSkins(__BuildControl__control265_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control265))
            ' Last Anthem.Image entry. Like every line it is stored through the indexer. If its
            ' key equalled one of the three above, this builder would take over that SkinID and
            ' leave the type with three skins instead of four.
            __controlSkins(__BuildControl__control266_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control266))
            ' Each data control type from here to 343 has exactly one skin: Anthem.GridView,
            ' AnthemExtensions.GridView, Anthem.DetailsView and Anthem.DataList.
            __controlSkins(__BuildControl__control267_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.GridView), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control267))
            ' AnthemExtensions.GridView has this one entry. The builder receives the grid as a
            ' whole. The rows and cells that the grid creates while data binding are objects of
            ' other types, which this key does not match.
            __controlSkins(__BuildControl__control274_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.GridView), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control274))
            ' DetailsView is registered only for the Anthem type. A standard DetailsView has no
            ' entry in this list.
            __controlSkins(__BuildControl__control281_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.DetailsView), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control281))
            ' DataList is registered only for the Anthem type. A standard DataList has no entry in
            ' this list.
            __controlSkins(__BuildControl__control288_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.DataList), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control288))
            ' The first Anthem.CheckBox skin; the second is at 350. The AnthemExtensions.CheckBox
            ' at 345 is matched separately.
            __controlSkins(__BuildControl__control289_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.CheckBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control289))
            ' The AnthemExtensions check box and radio button (345 and 347) each have one skin.
            ' Their Anthem counterparts are at 344 and 346.
            __controlSkins(__BuildControl__control290_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.CheckBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control290))
            ' Anthem.RadioButton has one skin, while Anthem.CheckBox has two. A radio button whose
            ' SkinID differs from the one in this key takes nothing from the theme, as there is no
            ' second entry for this type.
            __controlSkins(__BuildControl__control291_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.RadioButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control291))
            ' AnthemExtensions.RadioButton has one skin. The two radio button types hold two
            ' entries between them, against three for the check box types: two for Anthem.CheckBox
            ' and one for AnthemExtensions.CheckBox.
            __controlSkins(__BuildControl__control292_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.RadioButton), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control292))
            ' The list controls CheckBoxList and RadioButtonList are each registered once, and
            ' only for the Anthem types.
            __controlSkins(__BuildControl__control293_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.CheckBoxList), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control293))
            ' Anthem.RadioButtonList has one skin. Its items are ListItem objects, which are not
            ' controls, so the theme cannot reach them one by one. Whatever this builder sets
            ' applies to the list as a whole.
            __controlSkins(__BuildControl__control294_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.RadioButtonList), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control294))
            ' This is the second Anthem.CheckBox entry, after 344. The two stay separate only
            ' while their keys carry different SkinIDs. If both keys pairing this type with a
            ' SkinID were equal, this line would replace the entry from 344.
            __controlSkins(__BuildControl__control295_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.CheckBox), New System.Web.UI.ControlSkinDelegate(AddressOf __BuildControl__control295))
            ' The flag is set only after every entry above has been added. Any reader that checks
            ' it sees the complete table.
            If Not __initialized Then
                ' The registrations above run on every construction, and __controlSkins is
                ' replaced by a new table each time. Every construction therefore rebuilds all 243
                ' entries, whatever this flag holds; the test only means that a run finding the
                ' flag already True leaves it as it is. By type, the entries split into 110 for
                ' standard controls, 128 for Anthem controls and 5 for AnthemExtensions controls.
                __initialized = True
            End If
        End Sub

    End Class
End Namespace
