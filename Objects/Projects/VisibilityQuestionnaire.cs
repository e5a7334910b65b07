/*
 * An empty class whose only member is a parameterless constructor.
 */
namespace Objects.Projects
{
    public class VisibilityQuestionnaire
    {
        public VisibilityQuestionnaire()
        {
        }
    }
}
