/*
 * Codes for card brands, Authorize.Net API styles and payment gateway outcomes: status,
 * transaction type, address verification, response and card verification. Where 0 is a real
 * member, an unassigned field reads as that member, such as Failed, AUTH_CAPTURE or Match.
 */
namespace Dramelio.CreditCards
{
    public enum CreditCardType
    {
        /// <summary>
        /// These are separate values, not aliases. AmericanExpress (3) and Amex (7) compare
        /// unequal, as do Dinner (2) and DinersClub (8), and values 4 and 5 are unused.
        /// </summary>
        Visa = 0,
        Master = 1,
        Dinner = 2,
        AmericanExpress =3,
       Other=6,
        Amex = 7,
        DinersClub = 8,
        JCB = 9,
        Discover = 10
    }

    public enum AuthorizeNetAPIType
    {
        AIM = 0,
        SIM = 1
    }
    public enum ePStatus
    {
        Failed = 0,
        Successed = 1,
        Waiting =2,
        Canceled=3
    }
    public enum ePTransactionType
    {
        AUTH_CAPTURE = 0,
        AUTH_ONLY = 1,
        PRIOR_AUTH_CAPTURE = 2,
        CREDIT = 3,
        CAPTURE_ONLY = 4,
        VOID = 5,
        Sale = 6
    }
    public enum ePVerficationType
    {
        AddressMatchesZIPNot=0, 
        NotProvided=1, 
        AVSerror=2, 
        NonUSCardIssuingBank=3, 
        NoMatchonAddressOrZIP=4, 
        AVSnotApplicable=5, 
        RetrySystemUnavailableOrTimedOut=6, 
        NotSupportedByIssuer=7, 
        AddressInformationUnavailable=8, 
        ZIPMatchesAddressNot=9, 
        AddressAndZIPMatch=10, 
        AddressAndZIPMatch5Digits = 11,
        ZIPMatchesAddressNot5Digits = 12
    }
    public enum ePResponseType
    {
        ErroneousData = 0,
        Failed = 1,
        Passed = 2,
        IsuerAttemptIncomplete =3,
        IsuerSysErro =4,
        FutureUsed =5,
        FutureUsed2 =6,
        FailedAvaliableNonUSAcquire=7,
        PassedAvaliableNonUsAcquire=8,
        FailedUnavaliableNnUSAcquire=9,
        PassedUnavaliableNnUSAcquire=10,
        PassedNoLiablityShift = 11,
        /// <summary>
        /// Blank verification is -1, outside the 0 to 11 range the other responses use.
        /// </summary>
        VerficationBlank=-1
    }
    public enum ePIndicatorType
    {
        ECI = 0,UCAF=1,
        Other=2
    }

    public enum ResponseType
    {
        Waiting = 0,
        Approved =1,
        Declined=2,
        ErrorResponse=3,
        /// <summary>
        /// Approvedr_Transaction_Approved equals Approved (1).
        /// </summary>
        Approvedr_Transaction_Approved = Approved
    }

    public enum CardVerificationType
    {
        Match = 0,
        NoMatch =1,
        NotPresent =2,
        ShouldHaveBeenPresent =3, 
        IssuerUnableToProcess=4,

        /// <summary>
        /// Unspesified is -1, so an unassigned field reads as Match (0), not as unspecified.
        /// </summary>
        Unspesified =-1
    }
}
