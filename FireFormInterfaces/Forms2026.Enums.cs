namespace FireFormInterfaces.Forms2026
{
    // The form fields take the member's name, without a leading underscore before a digit;
    // NoSelection leaves the field empty. The database stores the number.

    public enum eW_3CIRS_Choice_
    {
        NoSelection = 0
    }

    /// <summary>Kind of payer, by its one-letter code: A = 943, H = household, M = military, Q = Medicare government employer, X = railroad (CT-1), F = 944, R = 941.</summary>
    public enum eW_3CKind_of_Payer_
    {
        NoSelection = 0,
        A,
        H,
        M,
        Q,
        X,
        F,
        R
    }

    /// <summary>Kind of employer, by its one-letter code: F = federal government, S = state/local non-501c, T = 501c non-government, Y = state/local 501c, N = none apply.</summary>
    public enum eW_3CKind_of_Employer_
    {
        NoSelection = 0,
        F,
        S,
        T,
        Y,
        N
    }
}
