<%@ WebService Class="MobileSalesWebUpdateServiceStub.MobileSalesWebUpdateService, MobileSalesWebUpdateService" %>
