using System.Data;

namespace MimeRia.Infrastructure.JalriTo {
    public class ContactInformation : ContactInformationOrmTemplate {
        #region Constructors

        /// <summary>
        /// <para> Initializes an instance of the ContactInformation class.</para>
        /// </summary>
        /// <param name="dataContext">DataManager object this object belongs to.</param>
        /// <param name="ROW">DataRow object to wrap.</param>
		internal ContactInformation(DataManager dataContext, DataRow ROW) : base(dataContext, ROW) {
            // Reassigns the row the base constructor has already set, so both constructors leave
            // the same row wrapped.
            this.row = ROW;
        }

        #endregion
    }
}
