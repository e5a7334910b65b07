Namespace ASP
    Partial Public Class BLUE_FR
        Inherits System.Web.UI.PageTheme

        ''' <summary>
        ''' Marks the constructor as non-user code, so a debugger with Just My Code enabled steps
        ''' over it instead of into the long list of skin registrations below.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' MyBase.New must come first in the Sub, and the parameterless PageTheme constructor
            ' is the one called. After it, order matters in one place only: each skin registration
            ' writes through the __controlSkins field, so the HybridDictionary has to be assigned
            ' before the first write. A registration moved above that assignment would be lost,
            ' because the assignment puts a new, empty dictionary into the field. No registration
            ' reads the stylesheet array, so where it sits among these steps has no effect on the
            ' skins.
            MyBase.New
            ' The size hint of 243 is exactly the number of skin entries added below: 91 for
            ' ImageButton, 103 for Anthem.ImageButton and 49 for the other control types. A hint
            ' this large makes the HybridDictionary start as a hash table instead of a short list,
            ' so lookups stay fast from the first request. Adding or removing entries without
            ' changing the number does not break anything, because the table still grows or stays
            ' partly empty; it only stops matching the count.
            Me.__controlSkins = New System.Collections.Specialized.HybridDictionary(243, True)
            ' The page theme emits one link element per entry in this array, in array order.
            ' Blue.css therefore loads before Privetec.Web.Controls.Choices.css, and under the CSS
            ' cascade the second file wins any rule of equal specificity. Swapping the two entries
            ' can change how pages look. The "~/" prefix is resolved against the application root,
            ' so the paths still work when the site runs in a virtual directory.
            Me.__linkedStyleSheets = New String() {"~/App_Themes/BLUE_FR/Blue.css", "~/App_Themes/BLUE_FR/Privetec.Web.Controls.Choices.css"}
            ' Each entry pairs the control type the skin is for with the builder that fills in
            ' that control's properties when the skin is applied. The builder named in an entry
            ' must be the one written for the type in that same entry. Entries are written through
            ' the indexer, so two entries with equal keys raise no error; the later one silently
            ' replaces the earlier one. The order of writes in this constructor matters only in
            ' that case.
            Me.__controlSkins(Me.__BuildControl__control2_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Image), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control2))
            ' control3 is the second entry whose ControlSkin carries
            ' System.Web.UI.WebControls.Image, and it is the 2nd write overall. At this point the
            ' ControlSkin only stores the type and the delegate. The delegate runs later, when the
            ' theme applies this skin to a control, and it receives that control as its argument.
            ' So __BuildControl__control3 is never called during construction, and a problem
            ' inside it shows up only when an Image is skinned.
            Me.__controlSkins(Me.__BuildControl__control3_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Image), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control3))
            ' LoginStatus has a single entry, the 3rd write, so a LoginStatus that does not match
            ' this key gets no skin from this theme. The dictionary was created with its second
            ' argument set to True, which makes key comparison case-insensitive for string keys.
            ' If these keys are strings, two keys that differ only in letter case count as the
            ' same key, and the later write replaces the earlier one.
            Me.__controlSkins(Me.__BuildControl__control4_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.LoginStatus), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control4))
            ' This starts the block of ImageButton skins for the standard control. It runs through
            ' the entry for __BuildControl__control107 and holds 90 entries, plus the single
            ' ImageButton entry above it, for 91 in all. Each needs its own key, or a later entry
            ' overwrites an earlier one.
            Me.__controlSkins(Me.__BuildControl__control5_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control5))
            ' The standard ListBox has one entry here, the 5th write, and Anthem.ListBox later
            ' gets its own single entry under control143. AddressOf Me.__BuildControl__control6
            ' binds the delegate to this theme instance. When the skin is applied, the builder
            ' therefore runs as an instance method of the same object that owns __controlSkins and
            ' __linkedStyleSheets.
            Me.__controlSkins(Me.__BuildControl__control6_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ListBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control6))
            ' The four Panel entries, the four Label entries and the two TextBox entries that
            ' follow are separate skins for the same type. They stay distinct only as long as
            ' their keys differ.
            Me.__controlSkins(Me.__BuildControl__control7_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control7))
            ' Worked case for the overwrite rule: control7 and control8 are the 6th and 7th
            ' writes, and both carry Panel. With distinct keys both survive, and the dictionary
            ' ends at 243 entries. If control8's key equaled control7's, this write would replace
            ' control7's ControlSkin and the dictionary would end at 242. __BuildControl__control7
            ' could then no longer be reached through this table, and no exception would be
            ' raised.
            Me.__controlSkins(Me.__BuildControl__control8_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control8))
            ' Several skins for one type can coexist because the type lives inside each
            ' ControlSkin value and is not the dictionary key. Only the key decides which entry a
            ' lookup returns. That is why control7 to control10, writes 6 to 9, can all pass
            ' GetType(Panel) and still be four separate entries.
            Me.__controlSkins(Me.__BuildControl__control9_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control9))
            ' Last of the four standard Panel entries, write 9. Both the key field and the builder
            ' are referenced by name, so a registration copied here for a fifth Panel skin will
            ' not compile until a key field and a builder with the new number exist in this
            ' partial class. They may be declared in any part of the class.
            Me.__controlSkins(Me.__BuildControl__control10_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control10))
            ' control11 to control14 are the four standard Label skins, writes 10 to 13. Each
            ' ControlSkin is created once per construction of this theme, and that same object
            ' then serves every matching control this theme instance skins. Only the builder call
            ' repeats for each control.
            Me.__controlSkins(Me.__BuildControl__control11_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control11))
            ' control12 is write 11. The delegate wraps an instance method, so it keeps a
            ' reference to this theme object for as long as the ControlSkin holding it stays in
            ' the dictionary.
            Me.__controlSkins(Me.__BuildControl__control12_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control12))
            ' GetType(System.Web.UI.WebControls.Label) is resolved at compile time, so a
            ' misspelled or removed type stops the build rather than failing at run time. The same
            ' is true of every builder name after AddressOf and every key field named in the
            ' indexer, across all 243 writes.
            Me.__controlSkins(Me.__BuildControl__control13_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control13))
            Me.__controlSkins(Me.__BuildControl__control14_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control14))
            ' control15 and control16 are the two standard TextBox skins, writes 14 and 15.
            ' Anthem.TextBox, AnthemExtensions.TextBox and AnthemExtensions.FilterTextBox appear
            ' further down as different types in their own ControlSkin objects. Edits to these two
            ' builders therefore reach only controls matched by these two entries.
            Me.__controlSkins(Me.__BuildControl__control15_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control15))
            Me.__controlSkins(Me.__BuildControl__control16_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control16))
            ' The single standard DropDownList entry, write 16; Anthem.DropDownList has its own
            ' single entry at write 125. Each entry carries its own builder, so changing drop-down
            ' styling in both libraries means editing both __BuildControl__control17 and
            ' __BuildControl__control159.
            Me.__controlSkins(Me.__BuildControl__control17_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.DropDownList), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control17))
            ' control18 begins an unbroken run of standard ImageButton entries that ends at
            ' control107: 107 − 18 + 1 = 90 entries, writes 17 to 106. Within the run, the write
            ' position is the builder number minus one, and the rank within the run is the number
            ' minus 17. So control60 is write 59 and the 43rd ImageButton of the run.
            Me.__controlSkins(Me.__BuildControl__control18_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control18))
            ' control19 is write 18 and the 2nd of the 90. The value stored under the key is the
            ' ControlSkin itself, not the builder. Code that reads the dictionary gets the
            ' ControlSkin and reaches the builder only through it.
            Me.__controlSkins(Me.__BuildControl__control19_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control19))
            Me.__controlSkins(Me.__BuildControl__control20_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control20))
            Me.__controlSkins(Me.__BuildControl__control21_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control21))
            Me.__controlSkins(Me.__BuildControl__control22_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control22))
            Me.__controlSkins(Me.__BuildControl__control23_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control23))
            Me.__controlSkins(Me.__BuildControl__control24_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control24))
            Me.__controlSkins(Me.__BuildControl__control25_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control25))
            Me.__controlSkins(Me.__BuildControl__control26_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control26))
            Me.__controlSkins(Me.__BuildControl__control27_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control27))
            Me.__controlSkins(Me.__BuildControl__control28_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control28))
            Me.__controlSkins(Me.__BuildControl__control29_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control29))
            Me.__controlSkins(Me.__BuildControl__control30_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control30))
            Me.__controlSkins(Me.__BuildControl__control31_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control31))
            Me.__controlSkins(Me.__BuildControl__control32_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control32))
            ' control33 is write 32, the 16th of the run. When copying a line to add a skin, both
            ' the key field and the builder name need the new number. Changing only the builder
            ' keeps the old key, so the copy replaces the entry it came from. Changing only the
            ' key yields two entries that call the same builder.
            Me.__controlSkins(Me.__BuildControl__control33_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control33))
            Me.__controlSkins(Me.__BuildControl__control34_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control34))
            Me.__controlSkins(Me.__BuildControl__control35_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control35))
            Me.__controlSkins(Me.__BuildControl__control36_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control36))
            Me.__controlSkins(Me.__BuildControl__control37_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control37))
            Me.__controlSkins(Me.__BuildControl__control38_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control38))
            Me.__controlSkins(Me.__BuildControl__control39_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control39))
            Me.__controlSkins(Me.__BuildControl__control40_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control40))
            Me.__controlSkins(Me.__BuildControl__control41_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control41))
            Me.__controlSkins(Me.__BuildControl__control42_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control42))
            Me.__controlSkins(Me.__BuildControl__control43_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control43))
            Me.__controlSkins(Me.__BuildControl__control44_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control44))
            Me.__controlSkins(Me.__BuildControl__control45_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control45))
            Me.__controlSkins(Me.__BuildControl__control46_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control46))
            Me.__controlSkins(Me.__BuildControl__control47_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control47))
            Me.__controlSkins(Me.__BuildControl__control48_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control48))
            Me.__controlSkins(Me.__BuildControl__control49_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control49))
            Me.__controlSkins(Me.__BuildControl__control50_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control50))
            Me.__controlSkins(Me.__BuildControl__control51_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control51))
            Me.__controlSkins(Me.__BuildControl__control52_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control52))
            ' control53 is write 52, the 36th of the run (53 − 17). Nothing in this constructor
            ' reads entries back or checks for duplicates. Whether the 90 keys in this run are
            ' distinct therefore rests entirely on the values of the key fields, and a duplicate
            ' would shrink the table by one without any error.
            Me.__controlSkins(Me.__BuildControl__control53_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control53))
            Me.__controlSkins(Me.__BuildControl__control54_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control54))
            Me.__controlSkins(Me.__BuildControl__control55_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control55))
            Me.__controlSkins(Me.__BuildControl__control56_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control56))
            Me.__controlSkins(Me.__BuildControl__control57_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control57))
            Me.__controlSkins(Me.__BuildControl__control58_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control58))
            Me.__controlSkins(Me.__BuildControl__control59_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control59))
            Me.__controlSkins(Me.__BuildControl__control60_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control60))
            Me.__controlSkins(Me.__BuildControl__control61_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control61))
            Me.__controlSkins(Me.__BuildControl__control62_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control62))
            ' control63 is write 62, the 46th of the run. The dictionary starts out as a hash
            ' table, so finding an entry by key does not depend on how far down this list it was
            ' written; control63 is found as directly as control2.
            Me.__controlSkins(Me.__BuildControl__control63_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control63))
            Me.__controlSkins(Me.__BuildControl__control64_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control64))
            Me.__controlSkins(Me.__BuildControl__control65_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control65))
            Me.__controlSkins(Me.__BuildControl__control66_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control66))
            Me.__controlSkins(Me.__BuildControl__control67_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control67))
            Me.__controlSkins(Me.__BuildControl__control68_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control68))
            Me.__controlSkins(Me.__BuildControl__control69_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control69))
            ' control70 is the 53rd entry of the run and write 69. Only the key and the builder
            ' name change from line to line. The type argument is the same
            ' System.Web.UI.WebControls.ImageButton in all 90 entries, so type alone cannot tell
            ' them apart.
            Me.__controlSkins(Me.__BuildControl__control70_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control70))
            Me.__controlSkins(Me.__BuildControl__control71_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control71))
            Me.__controlSkins(Me.__BuildControl__control72_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control72))
            Me.__controlSkins(Me.__BuildControl__control73_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control73))
            Me.__controlSkins(Me.__BuildControl__control74_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control74))
            Me.__controlSkins(Me.__BuildControl__control75_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control75))
            Me.__controlSkins(Me.__BuildControl__control76_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control76))
            Me.__controlSkins(Me.__BuildControl__control77_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control77))
            Me.__controlSkins(Me.__BuildControl__control78_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control78))
            Me.__controlSkins(Me.__BuildControl__control79_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control79))
            Me.__controlSkins(Me.__BuildControl__control80_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control80))
            Me.__controlSkins(Me.__BuildControl__control81_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control81))
            Me.__controlSkins(Me.__BuildControl__control82_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control82))
            Me.__controlSkins(Me.__BuildControl__control83_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control83))
            Me.__controlSkins(Me.__BuildControl__control84_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control84))
            Me.__controlSkins(Me.__BuildControl__control85_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control85))
            Me.__controlSkins(Me.__BuildControl__control86_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control86))
            Me.__controlSkins(Me.__BuildControl__control87_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control87))
            ' control88 is write 87 and the 71st of the run. The key is read from its field at the
            ' moment of this write. If a key field held Nothing at that moment, the
            ' HybridDictionary indexer would throw ArgumentNullException and the constructor would
            ' stop here, leaving every later entry unwritten.
            Me.__controlSkins(Me.__BuildControl__control88_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control88))
            Me.__controlSkins(Me.__BuildControl__control89_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control89))
            Me.__controlSkins(Me.__BuildControl__control90_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control90))
            Me.__controlSkins(Me.__BuildControl__control91_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control91))
            Me.__controlSkins(Me.__BuildControl__control92_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control92))
            Me.__controlSkins(Me.__BuildControl__control93_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control93))
            Me.__controlSkins(Me.__BuildControl__control94_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control94))
            Me.__controlSkins(Me.__BuildControl__control95_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control95))
            Me.__controlSkins(Me.__BuildControl__control96_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control96))
            Me.__controlSkins(Me.__BuildControl__control97_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control97))
            ' control98 is write 97. Counting it, ten entries remain in the run, control98 through
            ' control107 (107 − 98 + 1 = 10).
            Me.__controlSkins(Me.__BuildControl__control98_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control98))
            Me.__controlSkins(Me.__BuildControl__control99_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control99))
            Me.__controlSkins(Me.__BuildControl__control100_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control100))
            Me.__controlSkins(Me.__BuildControl__control101_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control101))
            Me.__controlSkins(Me.__BuildControl__control102_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control102))
            Me.__controlSkins(Me.__BuildControl__control103_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control103))
            Me.__controlSkins(Me.__BuildControl__control104_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control104))
            Me.__controlSkins(Me.__BuildControl__control105_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control105))
            Me.__controlSkins(Me.__BuildControl__control106_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control106))
            ' Last entry of the standard ImageButton run: 107 − 17 = 90, matching the run length,
            ' and write 106 overall. The writes that follow move from ImageButton to GridView,
            ' Menu and WebPartZone, which have one or two entries each.
            Me.__controlSkins(Me.__BuildControl__control107_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control107))
            ' The numbering jumps after this entry: the next registered builder is control115,
            ' then control119, control131 and control143. Only the numbers that appear in this
            ' table have a skin entry, so no skin can be found under a skipped number.
            Me.__controlSkins(Me.__BuildControl__control108_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.GridView), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control108))
            ' Menu has one entry, write 108. Builder numbers are not entry counts: after
            ' control108 comes control115, yet the table grows by only one. From here on, an
            ' entry's position cannot be read off its number without counting the gaps.
            Me.__controlSkins(Me.__BuildControl__control115_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.Menu), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control115))
            ' WebPartZone gets two entries, this one and the one for control131. As with every
            ' type here, both remain available only if their keys differ.
            Me.__controlSkins(Me.__BuildControl__control119_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control119))
            ' Second WebPartZone entry, write 110, directly after the first (control119). Were the
            ' two keys equal, this later write would survive, and lookups under that key would run
            ' __BuildControl__control131 rather than __BuildControl__control119.
            Me.__controlSkins(Me.__BuildControl__control131_skinKey) = New System.Web.UI.ControlSkin(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control131))
            ' From here on, the entries are for Anthem and AnthemExtensions control types. A skin
            ' registered for a standard WebControls type above is a separate entry under a
            ' different type, so a change made to one set is not carried over to the other.
            Me.__controlSkins(Me.__BuildControl__control143_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ListBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control143))
            ' control144 opens four Anthem.Panel entries, writes 112 to 115. GetType(Anthem.Panel)
            ' requires the Anthem assembly to be referenced at build time. Every Anthem and
            ' AnthemExtensions registration from here to the end has the same requirement.
            Me.__controlSkins(Me.__BuildControl__control144_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control144))
            Me.__controlSkins(Me.__BuildControl__control145_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control145))
            Me.__controlSkins(Me.__BuildControl__control146_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control146))
            Me.__controlSkins(Me.__BuildControl__control147_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Panel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control147))
            ' Four Anthem.Label entries follow, control148 to control151, writes 116 to 119. The
            ' standard Label set has the same size, but nothing in the code ties the two sets
            ' together. The table accepts a fifth skin in one set without one being added to the
            ' other.
            Me.__controlSkins(Me.__BuildControl__control148_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control148))
            Me.__controlSkins(Me.__BuildControl__control149_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control149))
            Me.__controlSkins(Me.__BuildControl__control150_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control150))
            Me.__controlSkins(Me.__BuildControl__control151_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Label), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control151))
            ' Anthem.TextBox has three entries, control152 to control154 (writes 120 to 122), one
            ' more than the standard TextBox. Counting all TextBox-like types in the table gives 2
            ' standard + 3 Anthem.TextBox + 1 AnthemExtensions.TextBox + 1
            ' AnthemExtensions.FilterTextBox = 7 entries.
            Me.__controlSkins(Me.__BuildControl__control152_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control152))
            Me.__controlSkins(Me.__BuildControl__control153_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control153))
            ' Last of the three Anthem.TextBox entries. If no keys collided, the table holds 122
            ' entries after this write, so 243 − 122 = 121 registrations still follow.
            Me.__controlSkins(Me.__BuildControl__control154_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control154))
            ' AnthemExtensions.TextBox has its own entry, apart from the three Anthem.TextBox
            ' entries above. Styling a TextBox of one type leaves the other type's skin unchanged.
            Me.__controlSkins(Me.__BuildControl__control155_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.TextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control155))
            ' After the FilterTextBox entry for control156, the numbering jumps to control159. No
            ' entry exists for the two numbers in between.
            Me.__controlSkins(Me.__BuildControl__control156_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.FilterTextBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control156))
            ' Write 125, the last one before the Anthem.ImageButton block. Each of the 243 writes
            ' creates one ControlSkin and one ControlSkinDelegate. Constructing this theme
            ' therefore allocates 486 such objects, in addition to the dictionary and the
            ' two-element stylesheet array.
            Me.__controlSkins(Me.__BuildControl__control159_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.DropDownList), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control159))
            ' This starts the block of Anthem.ImageButton skins. It runs through the entry for
            ' __BuildControl__control262 and holds 103 entries, the largest group in the table.
            ' Every key in it must be unique, or the later entry replaces the earlier one.
            Me.__controlSkins(Me.__BuildControl__control160_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control160))
            ' Inside the Anthem.ImageButton block, the write position is the builder number minus
            ' 34, and the rank within the block is the number minus 159. So control160 is write
            ' 126 and rank 1, this control161 is write 127 and rank 2, and control262 is write 228
            ' and rank 103.
            Me.__controlSkins(Me.__BuildControl__control161_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control161))
            Me.__controlSkins(Me.__BuildControl__control162_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control162))
            Me.__controlSkins(Me.__BuildControl__control163_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control163))
            Me.__controlSkins(Me.__BuildControl__control164_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control164))
            Me.__controlSkins(Me.__BuildControl__control165_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control165))
            Me.__controlSkins(Me.__BuildControl__control166_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control166))
            Me.__controlSkins(Me.__BuildControl__control167_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control167))
            Me.__controlSkins(Me.__BuildControl__control168_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control168))
            Me.__controlSkins(Me.__BuildControl__control169_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control169))
            Me.__controlSkins(Me.__BuildControl__control170_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control170))
            ' control171 is rank 12 of the block and write 137. Every entry in the block passes
            ' GetType(Anthem.ImageButton) and never the System.Web.UI.WebControls type, so none of
            ' these 103 builders is paired with the standard ImageButton.
            Me.__controlSkins(Me.__BuildControl__control171_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control171))
            Me.__controlSkins(Me.__BuildControl__control172_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control172))
            Me.__controlSkins(Me.__BuildControl__control173_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control173))
            Me.__controlSkins(Me.__BuildControl__control174_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control174))
            Me.__controlSkins(Me.__BuildControl__control175_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control175))
            Me.__controlSkins(Me.__BuildControl__control176_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control176))
            Me.__controlSkins(Me.__BuildControl__control177_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control177))
            Me.__controlSkins(Me.__BuildControl__control178_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control178))
            Me.__controlSkins(Me.__BuildControl__control179_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control179))
            Me.__controlSkins(Me.__BuildControl__control180_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control180))
            ' control181 is rank 22 and write 147. The standard and Anthem image button blocks
            ' together hold 91 + 103 = 194 of the 243 entries. In both blocks, only the key
            ' separates one entry from its neighbours.
            Me.__controlSkins(Me.__BuildControl__control181_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control181))
            Me.__controlSkins(Me.__BuildControl__control182_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control182))
            Me.__controlSkins(Me.__BuildControl__control183_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control183))
            Me.__controlSkins(Me.__BuildControl__control184_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control184))
            Me.__controlSkins(Me.__BuildControl__control185_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control185))
            Me.__controlSkins(Me.__BuildControl__control186_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control186))
            Me.__controlSkins(Me.__BuildControl__control187_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control187))
            Me.__controlSkins(Me.__BuildControl__control188_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control188))
            Me.__controlSkins(Me.__BuildControl__control189_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control189))
            Me.__controlSkins(Me.__BuildControl__control190_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control190))
            Me.__controlSkins(Me.__BuildControl__control191_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control191))
            Me.__controlSkins(Me.__BuildControl__control192_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control192))
            Me.__controlSkins(Me.__BuildControl__control193_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control193))
            Me.__controlSkins(Me.__BuildControl__control194_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control194))
            Me.__controlSkins(Me.__BuildControl__control195_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control195))
            Me.__controlSkins(Me.__BuildControl__control196_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control196))
            Me.__controlSkins(Me.__BuildControl__control197_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control197))
            Me.__controlSkins(Me.__BuildControl__control198_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control198))
            Me.__controlSkins(Me.__BuildControl__control199_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control199))
            Me.__controlSkins(Me.__BuildControl__control200_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control200))
            ' control201 is rank 42 and write 167. A builder could be shared by two entries only
            ' if two lines named it. No builder is shared in this table, since each of the 243
            ' lines names a different builder number.
            Me.__controlSkins(Me.__BuildControl__control201_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control201))
            Me.__controlSkins(Me.__BuildControl__control202_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control202))
            Me.__controlSkins(Me.__BuildControl__control203_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control203))
            Me.__controlSkins(Me.__BuildControl__control204_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control204))
            Me.__controlSkins(Me.__BuildControl__control205_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control205))
            Me.__controlSkins(Me.__BuildControl__control206_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control206))
            Me.__controlSkins(Me.__BuildControl__control207_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control207))
            Me.__controlSkins(Me.__BuildControl__control208_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control208))
            Me.__controlSkins(Me.__BuildControl__control209_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control209))
            Me.__controlSkins(Me.__BuildControl__control210_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control210))
            ' control211 is rank 52 of 103 and write 177, the exact middle of the block. Fifty-one
            ' entries come before it (control160 to control210) and fifty-one come after it
            ' (control212 to control262).
            Me.__controlSkins(Me.__BuildControl__control211_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control211))
            Me.__controlSkins(Me.__BuildControl__control212_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control212))
            Me.__controlSkins(Me.__BuildControl__control213_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control213))
            Me.__controlSkins(Me.__BuildControl__control214_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control214))
            Me.__controlSkins(Me.__BuildControl__control215_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control215))
            Me.__controlSkins(Me.__BuildControl__control216_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control216))
            Me.__controlSkins(Me.__BuildControl__control217_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control217))
            Me.__controlSkins(Me.__BuildControl__control218_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control218))
            Me.__controlSkins(Me.__BuildControl__control219_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control219))
            Me.__controlSkins(Me.__BuildControl__control220_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control220))
            ' control221 is rank 62 and write 187. Keys must also differ between this block and
            ' the standard ImageButton block. All 243 entries share one dictionary, so a key
            ' reused from the other block would replace that block's entry.
            Me.__controlSkins(Me.__BuildControl__control221_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control221))
            Me.__controlSkins(Me.__BuildControl__control222_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control222))
            Me.__controlSkins(Me.__BuildControl__control223_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control223))
            Me.__controlSkins(Me.__BuildControl__control224_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control224))
            Me.__controlSkins(Me.__BuildControl__control225_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control225))
            Me.__controlSkins(Me.__BuildControl__control226_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control226))
            Me.__controlSkins(Me.__BuildControl__control227_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control227))
            Me.__controlSkins(Me.__BuildControl__control228_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control228))
            Me.__controlSkins(Me.__BuildControl__control229_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control229))
            Me.__controlSkins(Me.__BuildControl__control230_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control230))
            ' control231 is rank 72 and write 197. Removing a line from this block drops that skin
            ' from the table but leaves its builder and key field in the class. Nothing in this
            ' constructor would refer to them any longer.
            Me.__controlSkins(Me.__BuildControl__control231_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control231))
            Me.__controlSkins(Me.__BuildControl__control232_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control232))
            Me.__controlSkins(Me.__BuildControl__control233_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control233))
            Me.__controlSkins(Me.__BuildControl__control234_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control234))
            Me.__controlSkins(Me.__BuildControl__control235_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control235))
            Me.__controlSkins(Me.__BuildControl__control236_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control236))
            Me.__controlSkins(Me.__BuildControl__control237_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control237))
            Me.__controlSkins(Me.__BuildControl__control238_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control238))
            Me.__controlSkins(Me.__BuildControl__control239_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control239))
            Me.__controlSkins(Me.__BuildControl__control240_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control240))
            ' control241 is rank 82 and write 207. Twenty-one Anthem.ImageButton entries follow
            ' it, ending with control262 at rank 103.
            Me.__controlSkins(Me.__BuildControl__control241_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control241))
            Me.__controlSkins(Me.__BuildControl__control242_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control242))
            Me.__controlSkins(Me.__BuildControl__control243_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control243))
            Me.__controlSkins(Me.__BuildControl__control244_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control244))
            Me.__controlSkins(Me.__BuildControl__control245_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control245))
            Me.__controlSkins(Me.__BuildControl__control246_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control246))
            Me.__controlSkins(Me.__BuildControl__control247_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control247))
            Me.__controlSkins(Me.__BuildControl__control248_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control248))
            Me.__controlSkins(Me.__BuildControl__control249_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control249))
            Me.__controlSkins(Me.__BuildControl__control250_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control250))
            ' control251 is rank 92 and write 217. Counting it, twelve block entries remain (262 −
            ' 251 + 1).
            Me.__controlSkins(Me.__BuildControl__control251_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control251))
            Me.__controlSkins(Me.__BuildControl__control252_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control252))
            Me.__controlSkins(Me.__BuildControl__control253_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control253))
            Me.__controlSkins(Me.__BuildControl__control254_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control254))
            Me.__controlSkins(Me.__BuildControl__control255_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control255))
            Me.__controlSkins(Me.__BuildControl__control256_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control256))
            Me.__controlSkins(Me.__BuildControl__control257_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control257))
            Me.__controlSkins(Me.__BuildControl__control258_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control258))
            Me.__controlSkins(Me.__BuildControl__control259_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control259))
            Me.__controlSkins(Me.__BuildControl__control260_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control260))
            Me.__controlSkins(Me.__BuildControl__control261_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control261))
            ' Last Anthem.ImageButton entry: 262 − 159 = 103, matching the block size, and 262 −
            ' 34 gives write 228. Fifteen writes remain (243 − 228): four Anthem.Image entries,
            ' four grid-like types, and seven check box and radio button types.
            Me.__controlSkins(Me.__BuildControl__control262_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.ImageButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control262))
            ' Anthem.Image has four entries, while the standard Image type near the top has two.
            ' They are separate sets, so each one needs its own change.
            Me.__controlSkins(Me.__BuildControl__control263_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control263))
            ' control264 is the second Anthem.Image entry. That block runs from control263 to
            ' control266, writes 229 to 232, while the two standard Image entries are writes 1 and
            ' 2.
            Me.__controlSkins(Me.__BuildControl__control264_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control264))
            Me.__controlSkins(Me.__BuildControl__control265_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control265))
            ' Last Anthem.Image entry, write 232. Eleven writes remain: four for the grid-like
            ' types, then seven for check boxes, radio buttons and their lists, two of which carry
            ' Anthem.CheckBox.
            Me.__controlSkins(Me.__BuildControl__control266_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.Image), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control266))
            ' The grid-like types Anthem.GridView, AnthemExtensions.GridView, Anthem.DetailsView
            ' and Anthem.DataList are registered with numbers spaced apart (267, 274, 281, 288).
            ' Only these numbers are entries in the table.
            Me.__controlSkins(Me.__BuildControl__control267_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.GridView), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control267))
            ' AnthemExtensions.GridView has this one entry, write 234, right after Anthem.GridView
            ' at write 233. The table holds three GridView entries in all:
            ' System.Web.UI.WebControls.GridView under control108, Anthem.GridView, and this one,
            ' each with its own builder.
            Me.__controlSkins(Me.__BuildControl__control274_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.GridView), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control274))
            ' Anthem.DetailsView, write 235, is the only DetailsView entry. No ControlSkin in the
            ' table carries System.Web.UI.WebControls.DetailsView or an AnthemExtensions
            ' DetailsView.
            Me.__controlSkins(Me.__BuildControl__control281_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.DetailsView), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control281))
            ' Anthem.DataList, write 236, closes the grid-like group. As with DetailsView, no
            ' ControlSkin here carries the System.Web.UI.WebControls DataList type.
            Me.__controlSkins(Me.__BuildControl__control288_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.DataList), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control288))
            ' The check box and radio button entries come in pairs: one for the Anthem type and
            ' one for the AnthemExtensions type. Each type is looked up under its own entry.
            Me.__controlSkins(Me.__BuildControl__control289_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.CheckBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control289))
            ' AnthemExtensions.CheckBox, write 238, is the partner of the Anthem.CheckBox entry
            ' just above at write 237. The two types sit in separate ControlSkin objects whose
            ' delegates are bound to separate builders, so the AnthemExtensions check box is
            ' styled by __BuildControl__control290 alone.
            Me.__controlSkins(Me.__BuildControl__control290_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.CheckBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control290))
            Me.__controlSkins(Me.__BuildControl__control291_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.RadioButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control291))
            ' Writes 239 and 240 repeat the pairing for radio buttons: Anthem.RadioButton with
            ' control291 and AnthemExtensions.RadioButton with control292. Unlike Anthem.CheckBox,
            ' Anthem.RadioButton gets no second entry later.
            Me.__controlSkins(Me.__BuildControl__control292_skinKey) = New System.Web.UI.ControlSkin(GetType(AnthemExtensions.RadioButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control292))
            ' Anthem.CheckBoxList (write 241) and Anthem.RadioButtonList (write 242) have one
            ' entry each. No ControlSkin here carries a System.Web.UI.WebControls or
            ' AnthemExtensions list of either kind.
            Me.__controlSkins(Me.__BuildControl__control293_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.CheckBoxList), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control293))
            ' Write 242 of 243. After the next write, the dictionary holds 243 entries only if
            ' every key is distinct. Each collision anywhere in the table lowers that figure by
            ' one, so a Count below 243 after construction means some keys were shared.
            Me.__controlSkins(Me.__BuildControl__control294_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.RadioButtonList), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control294))
            ' This is a second entry for Anthem.CheckBox; the first is for control289. Both exist
            ' only if their keys differ. If the two keys were ever equal, this later write would
            ' replace the first entry, and every Anthem.CheckBox would be built by control295
            ' instead.
            Me.__controlSkins(Me.__BuildControl__control295_skinKey) = New System.Web.UI.ControlSkin(GetType(Anthem.CheckBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control295))
            ' The flag is set only after all 243 skins and both stylesheets are in place. Anything
            ' that reads it as true can rely on the table being complete.
            If Not (Me.__initialized) Then
                ' The If only avoids rewriting a value that is already True; either way, the flag
                ' is True after this point. This is the last statement, so an exception from any
                ' earlier write leaves the Sub before reaching it. A construction that stopped
                ' partway therefore never sets the flag.
                Me.__initialized = True
            End If
        End Sub
    End Class
End Namespace
