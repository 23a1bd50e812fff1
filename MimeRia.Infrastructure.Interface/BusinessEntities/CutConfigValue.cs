namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Holds replacement name, value and default value strings for a cut configuration entry. No
    /// check is made on any of them.
    /// </summary>
    public class CutConfigValue : bribeLioBusinessEntityBase
    {
        #region MemberVariables

        

        private string newValue;
        private string newdefaultValue;
        private string newName;
        #endregion

        #region Properties
        /// <summary>
        /// Instantiate the object
        /// </summary>
        /// <returns></returns>
        public static CutConfigValue GetInstance()
        {
            return new CutConfigValue();
        }
        /// <summary>
        /// Value to be assigned
        /// </summary>
        public string NewValue
        {
            get { return newValue; }
            set { newValue = value; }
        }

        /// <summary>
        /// DefaultValue to be assigned
        /// </summary>
        public string NewDefaultValue
        {
            get { return newdefaultValue; }
            set { newdefaultValue = value; }
        }

         /// <summary>
        /// Name to be asssigned
        /// </summary>
        public string NewName
        {
            get { return newName; }
            set { newName = value; }
        }
        #endregion
    }
}
