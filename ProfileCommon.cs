/*
 * Gives typed string access to this profile's ASP.NET properties Culture, ProfileCode,
 * FollowUpFlagCode, Theme and InterveningKey. Each is read with GetPropertyValue and written with
 * SetPropertyValue under its own name, so each name must match a property defined in the profile
 * configuration.
 */
using System.Security.Cryptography;
using System.Web;
using System.Web.Security;
using System.Web.Profile;

public class ProfileCommon : ProfileBase
{
	public virtual string Culture
  {
      // The cast passes null through but throws InvalidCastException if the stored value is not a
      // string.
      get { return ((string)(this.GetPropertyValue("Culture"))); }
      set { this.SetPropertyValue("Culture", value); }
  }

  public virtual string ProfileCode
  {
      get { return ((string)(this.GetPropertyValue("ProfileCode"))); }
      set { this.SetPropertyValue("ProfileCode", value); }
  }

  public virtual string FollowUpFlagCode
  {
      get { return ((string)(this.GetPropertyValue("FollowUpFlagCode"))); }
      set { this.SetPropertyValue("FollowUpFlagCode", value); }
  }

  //Thème associé au Profile de l'utilisateur portant le nom username
  public virtual string Theme
  {
      get { return ((string)(this.GetPropertyValue("Theme"))); }
      set { this.SetPropertyValue("Theme", value); }
  }

  public virtual string InterveningKey
  {
      get { return ((string)(this.GetPropertyValue("InterveningKey"))); }
      set { this.SetPropertyValue("InterveningKey", value); }
  }


  public virtual ProfileCommon GetProfile(string username)
  {
      // ProfileBase.Create builds the profile for username; the cast throws unless the configured
      // profile type is ProfileCommon or derives from it.
      return (ProfileCommon)ProfileCommon.Create(username);
  }
}
