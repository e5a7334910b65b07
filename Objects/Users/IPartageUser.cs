/*
 * Declares single-property string interfaces for a profile code, a service and a user name.
 */
namespace Objects.Users
{
  public interface IPartageProfileCode
  {
    string ProfileCode { get; set; }
  }

  public interface IPartageService
  {
    string Service { get; set; }
  }

  public interface IPartageUserName
  {
    string UserName { get; set; }
  }
}
