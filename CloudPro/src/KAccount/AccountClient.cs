using System.CodeDom.Compiler;
using System.Diagnostics;
using System.ServiceModel;
using System.ServiceModel.Channels;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    public class AccountClient : ClientBase<IAccount>, IAccount {
        public AccountClient() {
        }

        public AccountClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }

        public AccountClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }

        public AccountClient(string endpointConfigurationName, EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }

        public AccountClient(Binding binding, EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }

        public LoginResponse LoginUser(LoginRequest request) {
            return base.Channel.LoginUser(request);
        }

        public Response ModifyUserAccount(ModifyAccountRequest request) {
            return base.Channel.ModifyUserAccount(request);
        }

        public Response CancelUserSubscription(SecuredRequest request) {
            return base.Channel.CancelUserSubscription(request);
        }

        public RedeemPromotionCodeResponse RedeemPromotionCode(RedeemPromotionCodeRequest request) {
            return base.Channel.RedeemPromotionCode(request);
        }

        public PlaylistResponse GetUserPlaylists(SecuredRequest request) {
            return base.Channel.GetUserPlaylists(request);
        }

        public Response AddSongToPlaylist(AddSongToPlaylistRequest request) {
            return base.Channel.AddSongToPlaylist(request);
        }
    }
}
