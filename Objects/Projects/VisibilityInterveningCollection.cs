namespace Objects.Projects
{
    /// <summary>
    /// Summary description for VisibilityInterveningCollection
    /// </summary>
    public class VisibilityInterveningCollection
    {
        /// <summary>
        /// Declares no members; an instance carries no data.
        /// </summary>
        public VisibilityInterveningCollection()
        {

        }
    }

}
