namespace DorvaZa.EmailService
{
    /// <summary>
    /// Codes of SendSingleEmailResult.SendResult and SendVerificationEmailResult.VerifyStatus.
    /// 0 stays the unset value, so a reply without a code never counts as sent.
    /// </summary>
    public static class ApiConstants
    {
        public enum SingleEmailResult
        {
            eSent = 1,
        }

        public enum EmailVerifyStatus
        {
            eNotSent = 0,
            eSent = 1,
            eVerified = 2,
            eInvalid = 3,
            eNonGrata = 4,
        }
    }
}
