/*
 * Declares small interfaces, each exposing one to three read-write string properties for codes,
 * keys, names or keywords.
 */
namespace Objects.Commun
{
  public interface IPartageAddress
  {
    string FieldCode { get; set; }

    string AdrCode { get; set; }

    string FieldName { get; set; }
  }

  public interface IPartageCodeModule
  {
    string CodeModule { get; set; }
  }

  public interface IPartageCodeParam
  {
    string Code { get; set; }
  }

  public interface IPartageCodeTreat
  {
    string ThemeCode { get; set; }

    string CodeTreat { get; set; }
  }

  public interface IPartageInterveningCode
  {
    string SelectedKey { get; set; }
  }

  public interface IPartageKeyWord
  {
    string KeyWord { get; set; }
  }

  /// <summary>
  /// Shares the FieldCode name with IPartageAddress, so a class implementing both satisfies each
  /// with one implicit property.
  /// </summary>
  public interface IPartageProviderCode
  {
    string FieldCode { get; set; }
  }

  public interface IPartageReference
  {
    string Code { get; set; }

    string KeyWord { get; set; }
  }
}
