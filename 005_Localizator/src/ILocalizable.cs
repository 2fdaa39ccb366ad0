/*
 * Contract for objects that reload their texts and register themselves.
 */
namespace Localizator {
    public interface ILocalizable {
        void RefreshStrings();
        void RegisterMe();
    }
}
