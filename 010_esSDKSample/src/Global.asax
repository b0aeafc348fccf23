<%@ Application CodeBehind="Global.asax.vb" Inherits="esSDKSample.Global" Language="C#" %>
