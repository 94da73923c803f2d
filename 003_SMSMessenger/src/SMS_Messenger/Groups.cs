using System.Collections.ObjectModel;

namespace SMS_Messenger
{
    public class Groups : ObservableCollection<Group>
    {
    }
}
