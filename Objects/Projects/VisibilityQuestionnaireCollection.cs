/*
 * Declares VisibilityQuestionnaireCollection, an empty class whose only member is a constructor
 * that does nothing.
 */
namespace Objects.Projects
{
    public class VisibilityQuestionnaireCollection
    {
        #region Constructeur

        /// <summary>
        /// Constructeur par defaut
        /// </summary>
        public VisibilityQuestionnaireCollection()
        {

        }
        #endregion
    }
}
