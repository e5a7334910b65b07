/*
 * Declares void callback delegates that take two strings, one string, or one int.
 */
namespace BLL
{
  public delegate void DelegateDoubleParam(string strParam1, string strParam2);
  public delegate void DelegateParam(string strParam);
  public delegate void DelegateParamInt(int strParam);
}
