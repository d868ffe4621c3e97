/*
 * Holds one ContactDTO and one PersonDTO, and returns the ContactDTO after running initContactDto
 * on every read.
 */
using selmevio.brataNo;

namespace selmevio.dalleNo
{
    public partial class vCardToiPhone
    {
        ContactDTO contactDto = new ContactDTO();
        PersonDTO personDto = new PersonDTO();

        /// <summary>
        /// vcard转contactdto后僮
        /// </summary>
        public ContactDTO ContactDTOvCard
        {
            // The same contactDto object is returned on each read.
            get { initContactDto(); return contactDto; }

        }
    }
}
