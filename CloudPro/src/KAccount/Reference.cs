namespace CloudPro.KAccount {
    using System.Runtime.Serialization;
    using System;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="UserGroups", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.Data")]
    public enum UserGroups : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        User = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Admin = 2,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="KAccount.IAccount")]
    public interface IAccount {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IAccount/LoginUser", ReplyAction="http://tempuri.org/IAccount/LoginUserResponse")]
        CloudPro.KAccount.LoginResponse LoginUser(CloudPro.KAccount.LoginRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IAccount/ModifyUserAccount", ReplyAction="http://tempuri.org/IAccount/ModifyUserAccountResponse")]
        CloudPro.KAccount.Response ModifyUserAccount(CloudPro.KAccount.ModifyAccountRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IAccount/CancelUserSubscription", ReplyAction="http://tempuri.org/IAccount/CancelUserSubscriptionResponse")]
        CloudPro.KAccount.Response CancelUserSubscription(CloudPro.KAccount.SecuredRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IAccount/RedeemPromotionCode", ReplyAction="http://tempuri.org/IAccount/RedeemPromotionCodeResponse")]
        CloudPro.KAccount.RedeemPromotionCodeResponse RedeemPromotionCode(CloudPro.KAccount.RedeemPromotionCodeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IAccount/GetUserPlaylists", ReplyAction="http://tempuri.org/IAccount/GetUserPlaylistsResponse")]
        CloudPro.KAccount.PlaylistResponse GetUserPlaylists(CloudPro.KAccount.SecuredRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IAccount/AddSongToPlaylist", ReplyAction="http://tempuri.org/IAccount/AddSongToPlaylistResponse")]
        CloudPro.KAccount.Response AddSongToPlaylist(CloudPro.KAccount.AddSongToPlaylistRequest request);
    }
}
