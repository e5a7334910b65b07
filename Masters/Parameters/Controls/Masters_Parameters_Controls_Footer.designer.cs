namespace Masters.Parameters.Controls {
    
    
    public partial class Masters_Parameters_Controls_Footer {
        
        /// <summary>
        /// LblInstallationVersion control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblInstallationVersion;
        
        /// <summary>
        /// LblTraitement control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblTraitement;
        
        /// <summary>
        /// LblDetailUser control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblDetailUser;
    }
}
