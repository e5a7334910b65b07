/*
 * Declares a parameterless, void-returning callback delegate type for BLL.
 */
namespace BLL
{
  public delegate void Delegate();
}
