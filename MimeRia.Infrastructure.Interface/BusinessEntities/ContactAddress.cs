/*
 * Keeps a user's contact details (email, phone and extension, two address lines, city, state,
 * postal code, country) and moves them to and from a ContactInformation record through
 * DataManager. The base class holds the values, and every setter calls SetDirty. The derived class
 * looks up the record by UserID, then copies its columns into the properties (Load), writes the
 * properties back onto it (Save) or deletes it (Delete). Each of those three calls
 * PopulateOrmContact, so UserID must be set first; with UserID 0 no query runs.
 */
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class ContactAddressBase : UserManagerBase
    {
        #region Members
        /// <summary>
        /// Every string field starts as an empty string, not null, so a new object reads back empty
        /// text.
        /// </summary>
        private string _emailAddress = string.Empty;
        private string _phoneNumber = string.Empty;
        private string _ext = string.Empty;
        private string _address1 = string.Empty;
        private string _address2 = string.Empty;
        private string _city = string.Empty;
        private string _state = string.Empty;
        private string _postalCode = string.Empty;
        private string _country = string.Empty;

        /// <summary>
        /// Zero means no user is assigned, and PopulateOrmContact skips its query in that case.
        /// </summary>
        private int _userID;
        #endregion Members
        #region Properties

        public string EmailAddress
        {
            get { return _emailAddress; }
            set
            {
                _emailAddress = value;
                SetDirty();
            }
        }

        public int UserID
        {
            get { return _userID; }
            set
            {
                _userID = value;
                SetDirty();
            }
        }

        public string PhoneNumber
        {
            get { return _phoneNumber; }
            set
            {
                _phoneNumber = value;
                SetDirty();
            }
        }

        public string Ext
        {
            get { return _ext; }
            set
            {
                _ext = value;
                SetDirty();
            }
        }

        public string Address1
        {
            get { return _address1; }
            set
            {
                _address1 = value;
                SetDirty();
            }
        }

        public string Address2
        {
            get { return _address2; }
            set
            {
                _address2 = value;
                SetDirty();
            }
        }

        public string City
        {
            get { return _city; }
            set
            {
                _city = value;
                SetDirty();
            }
        }

        public string State
        {
            get { return _state; }
            set
            {
                _state = value;
                SetDirty();
            }
        }

        public string PostalCode
        {
            get { return _postalCode; }
            set
            {
                _postalCode = value;
                SetDirty();
            }
        }

        public string Country
        {
            get { return _country; }
            set
            {
                _country = value;
                SetDirty();
            }
        }

        #endregion Properties
    }

    public class ContactAddress : ContactAddressBase
    {
        #region Memebers
        /// <summary>
        /// Stays null until a lookup fills it; when UserID is 0 the lookup is skipped and any
        /// earlier record stays here.
        /// </summary>
        private ContactInformation ormContactAdd;

        #endregion Memebers

        #region Constructors
        public ContactAddress()
        {
        }

        #endregion Constructors

        #region Functions

        private void Load()
        {
            PopulateOrmContact();
            if (ormContactAdd != null)
            {
                // The copies go through the properties, so each one also calls SetDirty. Column
                // names differ from property names: Phone feeds PhoneNumber, ZipCode feeds
                // PostalCode and PhoneExtention feeds Ext.
                this.Address1 = ormContactAdd.Address1;
                this.Address2 = ormContactAdd.Address2;
                this.City = ormContactAdd.City;
                this.Country = ormContactAdd.Country;
                this.EmailAddress = ormContactAdd.EmailAddress;
                this.PhoneNumber = ormContactAdd.Phone;
                this.PostalCode = ormContactAdd.ZipCode;
                this.Ext = ormContactAdd.PhoneExtention;
                this.State = ormContactAdd.State;
            }
        }

        private JalriTo.User GetUser(string userId)
        {
            // Clearing first stops conditions from an earlier query being ANDed into this one; the
            // filter is on the ContactInformation UserID column.
            DataManager.QueryCriteria.Clear();
            DataManager.QueryCriteria.And(JoinPath.ContactInformation.Columns.UserID, userId);
            return DataManager.GetUser();
        }

        private void PopulateOrmContact()
        {
            if (UserID != 0)
            {
                // Same clear-then-filter pattern as GetUser, keyed by the numeric UserID; callers
                // treat a null result as no record.
                DataManager.QueryCriteria.Clear();
                DataManager.QueryCriteria.And(JoinPath.ContactInformation.Columns.UserID, UserID);
                this.ormContactAdd = DataManager.GetContactInformation();
            }
        }

        private void Delete()
        {
            // Reloads first, so the row deleted is the one that matches UserID now; with no match
            // nothing happens.
            PopulateOrmContact();
            if (ormContactAdd != null)
            {
                ormContactAdd.Delete();
            }
        }

        private void Save()
        {
            // Nothing happens unless a setter has marked the object dirty.
            if (IsDirty)
            {
                PopulateOrmContact();
                if (ormContactAdd == null)
                {
                    // No record exists yet, so one is created for the user returned by
                    // User.GetUser(UserID), not by the private GetUser above.
                    ormContactAdd = DataManager.NewContactInformation(User.GetUser(UserID));
                }
                // Values go in the reverse mapping of Load: PhoneNumber to Phone, Ext to
                // PhoneExtention, PostalCode to ZipCode.
                ormContactAdd.UserID = this.UserID;
                ormContactAdd.Address1 = Address1;
                ormContactAdd.Address2 = Address2;
                ormContactAdd.City = City;
                ormContactAdd.Country = Country;
                ormContactAdd.EmailAddress = EmailAddress;
                ormContactAdd.Phone = PhoneNumber;
                ormContactAdd.PhoneExtention = Ext;
                ormContactAdd.ZipCode = PostalCode;
                ormContactAdd.State = State;
            }
        }
        #endregion Functions
    }


}
