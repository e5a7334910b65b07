/*
 * Defines a choice entry with label, value, URL, checked flag, precision and CSS fields, and a
 * typed list of such entries. The drop-down control reads CheckText, Checked, HaveUrl and Url when
 * it builds its items. Most string properties turn a null field into "" on read, so callers can
 * use .Length without null checks. The collection adds helpers that estimate pixel widths from
 * text lengths and count entries whose precision is visible.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Web.UI;
using System.Web;
namespace Privetec.Web.Controls.Choices
{
	#region Extend declaration Object
	/// <summary>
	/// define object Extend
	/// </summary>
	[Serializable()]
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class ExtendListItem
	{

		public ExtendListItem()
		{
		}
	
		// Fields
		private string _checkText;
		private string _checkValue;
		private bool _checked;
		private string _checkCssClass;
		private bool _precisionVisible;
		private bool _haveUrl;
		private string _url;
		private string _precisionValue;
		private string _precisionLabel;
		private string _precisionValueCssClass;
		private string _precisionLabelCssClass;
		private string _text;
		private string _txtCssClass; 

		// Properies
		[Category ("Extend")]
		[DefaultValue("")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string CheckText
		{
			// The getter stores "" on first read when the field is null, so the property never
			// returns null after that read. Url, Text and the CSS and precision string properties
			// follow the same pattern.
			get 
			{	if (_checkText!=null) return _checkText;
				_checkText="";
				return _checkText;}
			set	{ _checkText = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string CheckValue
		{
			get 
			{	if (_checkValue!=null) return _checkValue;
				_checkValue="";
				return _checkValue;}
			set	{ _checkValue = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public bool Checked
		{
			// The drop-down reads this flag to choose the starting selection, and
			// GetExtendListItem rewrites it from the current selection.
			get 
			{	return _checked;}
			set	{ _checked = value;}
		}

		[Category ("Extend")]
		[DefaultValue("")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string CheckCssClass
		{
			get 
			{	if (_checkCssClass!=null) return _checkCssClass;
				_checkCssClass="";
				return _checkCssClass;}
			set	{ _checkCssClass = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string PrecisionValue
		{
			get 
			{	if (_precisionValue!=null) return _precisionValue;
				_precisionValue="";
				return _precisionValue;}
			set	{ _precisionValue = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string PrecisionLabel
		{
			get 
			{	if (_precisionLabel!=null) return _precisionLabel;
				_precisionLabel="";
				return _precisionLabel;}
			set	{ _precisionLabel = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public bool PrecisionVisible
		{
			get 
			{	return _precisionVisible;}
			set	{ _precisionVisible = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string PrecisionValueCssClass
		{
			get 
			{	if (_precisionValueCssClass!=null) return _precisionValueCssClass;
				_precisionValueCssClass="";
				return _precisionValueCssClass;}
			set	{ _precisionValueCssClass = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string PrecisionLabelCssClass
		{
			get 
			{	if (_precisionLabelCssClass!=null) return _precisionLabelCssClass;
				_precisionLabelCssClass="";
				return _precisionLabelCssClass;}
			set	{ _precisionLabelCssClass = value;}
		}


		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public bool HaveUrl
		{
			// This flag decides whether Url or the positional "#i" becomes the item's value in the
			// drop-down.
			get 
			{	return _haveUrl;}
			set	{ _haveUrl = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string Url
		{
			get 
			{	if (_url!=null) return _url;
				_url="";
				return _url;}
			set	{ _url = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string Text
		{
			get 
			{	if (_text!=null) return _text;
				_text="";
				return _text;}
			set	{ _text = value;}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public string TxtCssClass
		{
			get 
			{	if (_txtCssClass!=null) return _txtCssClass;
				_txtCssClass="";
				return _txtCssClass;}
			set	{ _txtCssClass = value;}
		}
	}
	#endregion
	#region Extend declaration Collection
	/// <summary>
	/// Extend collection
	/// </summary>
	[Serializable()]
	public class ExtendListItemCollection : CollectionBase
	{
		/// <summary>
		/// This is a pixels-per-character factor used by MaxLengthCheckText. Its starting value of
		/// 9 comes from the field initializer below.
		/// </summary>
		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public int SizePixelCheckText
		{
			get 
			{ 
				return _sizePixelCheckText;
			} 
			set 
			{ 
				_sizePixelCheckText = value; 
			}
		}

		[DefaultValue("")]
		[Category ("Extend")]
		[System.ComponentModel.Description("")]
		[NotifyParentProperty(true)]
		public int SizePixelPrecisionLabel
		{
			get 
			{ 
				return _sizePixelPrecisionLabel;
			} 
			set 
			{ 
				_sizePixelPrecisionLabel = value; 
			}
		}

		public ExtendListItemCollection()
		{
		}
		private int _sizePixelCheckText = 9;
		private int _sizePixelPrecisionLabel = 9;

		/// <summary>
		/// The indexer casts the stored object back to ExtendListItem. An index out of range throws
		/// ArgumentOutOfRangeException from the underlying ArrayList.
		/// </summary>
		public ExtendListItem this[int index]
		{
			get{return(ExtendListItem)InnerList[index];}
			set{InnerList[index] = value;}
		}

		public void Add(ExtendListItem item)
		{
			InnerList.Add(item);
		}

		public void AddAt(int index, ExtendListItem item)
		{
			// Insert shifts later entries up by one, which moves their positions and so the "#i"
			// values and list indices built afterward.
			InnerList.Insert(index, item);
		}

		/// <summary>
		/// return Max length value of ChecText 
		/// </summary>
		public int MaxLengthCheckText()
		{
			// The width is computed as (longest CheckText length plus the part count of the last
			// item) times SizePixelCheckText. For example, "Yes" and "Not sure" give (8 + 2) * 9 =
			// 90, and an empty collection gives 0.
			int lenght = 0;
			int numSpace = 0;
			for (int i=0;i<InnerList.Count;i++)
			{
				if (((ExtendListItem)InnerList[i]).CheckText.Length>lenght)
					lenght = ((ExtendListItem)InnerList[i]).CheckText.Length;
				// numSpace is overwritten on each pass, so only the last item's space-separated
				// part count remains.
				numSpace = ((ExtendListItem)InnerList[i]).CheckText.Split(' ').Length;
			}
			return (lenght+numSpace)*SizePixelCheckText;
		}

		/// <summary>
		/// return Max length value of PrecisionLabel
		/// </summary>
		public int MaxLengthPrecisionLabel()
		{
			// The width is computed as the longest PrecisionLabel length times
			// SizePixelPrecisionLabel. For example, "Age" and "Weight (kg)" give 11 * 9 = 99.
			int lenght = 0;
			for (int i=0;i<InnerList.Count;i++)
			{
				if (((ExtendListItem)InnerList[i]).PrecisionLabel.Length>lenght)
					lenght = ((ExtendListItem)InnerList[i]).PrecisionLabel.Length;
			}
			return lenght*SizePixelPrecisionLabel;
		}

		/// <summary>
		/// return Number of Item With PrecisionVisible = true
		/// </summary>
		public int NumItemHavePrecision()
		{
			// This counts every entry whose PrecisionVisible is true.
			int nb = 0;
			for (int i=0;i<InnerList.Count;i++)
			{
				if (((ExtendListItem)InnerList[i]).PrecisionVisible) nb++;
			}
			return nb;
		}

		/// <summary>
		/// return Number of Item With PrecisionVisible = true when a PrecisionLabel is set
		/// </summary>
		public int NumItemHavePrecisionLabel()
		{
			int nb = 0;
			for (int i=0;i<InnerList.Count;i++)
			{
				// MaxLengthPrecisionLabel is recomputed over the whole collection on each pass.
				// The result is therefore 0 when it returns 0, for instance when every label is
				// empty, and otherwise it equals NumItemHavePrecision.
				if ((((ExtendListItem)InnerList[i]).PrecisionVisible)&&(MaxLengthPrecisionLabel()!=0)) nb++;
			}
			return nb;
		}
	}
	#endregion
}
