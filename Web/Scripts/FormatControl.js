// Client functions that the pages' controls call: a question's tick box and its answers, the
// folding of the dockable zones, and the date and drop-down answers.

// Enables or disables every field of an element (input, select, textarea, button).
function EnabledElement(enabled, element)
{
    var tags = new Array("input", "select", "textarea", "button");
    for (var t = 0; t < tags.length; t++)
    {
        var fields = element.getElementsByTagName(tags[t]);
        for (var i = 0; i < fields.length; i++)
            fields[i].disabled = !enabled;
    }
}

// On load: a question's answers are disabled when disabled is true (a hidden question, a form
// that is not the due one, a selectable question left unticked). The form type that the call
// forms pass after it is already counted in that flag.
function InitEnabledQuestion(disabled, boxId, divId)
{
    var div = document.getElementById(divId);
    if (div)
        EnabledElement(!disabled, div);
}

// A click on a question's tick box: its answers are enabled while it is ticked.
function EnabledQuestion(boxId, divId)
{
    var box = document.getElementById(boxId);
    var div = document.getElementById(divId);
    if (box && div)
        EnabledElement(box.checked, div);
}

// Visibility code 2 (not shown, marked): as InitEnabledQuestion, the question marked in red as
// the area's question list marks it.
function InitEnabledQuestion1(disabled, boxId, divId)
{
    var div = document.getElementById(divId);
    InitEnabledQuestion(disabled, boxId, divId);
    if (div)
        div.style.color = "red";
}

// Visibility code 2: as EnabledQuestion, the question staying marked in red.
function EnabledQuestion1(boxId, divId)
{
    var div = document.getElementById(divId);
    EnabledQuestion(boxId, divId);
    if (div)
        div.style.color = "red";
}

// Shows (expand true) or hides the content of a dockable object (the stand-in draws it in the
// div dockId + "_Content"); its icon (an image or its id) then offers the other action.
function ExpandDockableObjectWithFlag(dockId, expandImage, collapseImage, image, expand)
{
    var content = document.getElementById(dockId + "_Content");
    if (typeof(image) == "string")
        image = document.getElementById(image);
    if (content)
        content.style.display = expand ? "" : "none";
    if (image)
        image.src = expand ? collapseImage : expandImage;
}

// A zone's icon: unfolds the dockable object if folded, folds it if not.
function ExpandDockableObject(dockId, expandImage, collapseImage, image)
{
    var content = document.getElementById(dockId + "_Content");
    if (content)
        ExpandDockableObjectWithFlag(dockId, expandImage, collapseImage, image, content.style.display == "none");
}

// The area editor's icons, each switching both of its dockable objects.
function ExpandDockableObject1(dockId, expandImage, collapseImage, image)
{
    ExpandDockableObject(dockId, expandImage, collapseImage, image);
}

// True when value is a date as the culture writes it (FR dd/mm/yyyy, EN mm/dd/yyyy), or empty.
function IsDate(value, culture)
{
    if (value == "")
        return true;
    var parts = value.split("/");
    if (parts.length != 3 || !/^\d{1,2}$/.test(parts[0]) || !/^\d{1,2}$/.test(parts[1]) || !/^\d{4}$/.test(parts[2]))
        return false;
    var day = parseInt(culture == "EN" ? parts[1] : parts[0], 10);
    var month = parseInt(culture == "EN" ? parts[0] : parts[1], 10);
    var year = parseInt(parts[2], 10);
    var date = new Date(year, month - 1, day);
    return date.getFullYear() == year && date.getMonth() == month - 1 && date.getDate() == day;
}

// A drop-down answer: an item that carries a URL has it as its value (the others "#" and their
// index); choosing it opens the URL in the popup the other answer lists use.
function OpenUrl(selectId)
{
    var select = document.getElementById(selectId);
    if (select && select.selectedIndex != -1)
    {
        var url = select.options[select.selectedIndex].value;
        if (url.charAt(0) != "#")
        {
            gobjWinExtend = window.open(url, "Page", "left=100,top=100,width=710,height=550,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0");
            gobjWinExtend.focus();
        }
    }
}
