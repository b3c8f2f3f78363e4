// Forms that the shared payer and recipient rules tell apart with `this is I_X`; no member is read through them.
namespace FireFormInterfaces
{
    // Forms of other kinds, the same in every year.
    public interface IW_2 : IId
    {
    }

    public interface I_1042_S : IId
    {
    }

    public interface I_1095_B : IId
    {
    }

    public interface I_1098 : IId
    {
    }

    public interface I_1098_T : IId
    {
    }

    public interface I_1099_B : IId
    {
    }

    public interface I_1099_C : IId
    {
    }

    public interface I_1099_DIV : IId
    {
    }

    public interface I_1099_INT : IId
    {
    }

    public interface I_1099_K : IId
    {
    }

    public interface I_1099_MISC : IId
    {
    }

    public interface I_1099_NEC : IId
    {
    }

    public interface I_1099_R : IId
    {
    }

    public interface I_1099_S : IId
    {
    }

    public interface I_5498 : IId
    {
    }

    public interface I_5498_QA : IId
    {
    }

    public interface I_5498_SA : IId
    {
    }

    public interface I_940 : IId
    {
    }

    public interface I_941 : IId
    {
    }
}

namespace FireFormInterfaces.Forms2025
{
    // Forms of 2025 whose members are not read through an interface.
    public interface I_1094_B : IId
    {
    }

    public interface I_1094_C : IId
    {
    }

    public interface I_1095_C : IId
    {
    }

    public interface I_1099_PATR : IId
    {
    }

    public interface IW_2C : IId
    {
    }
}

namespace FireFormInterfaces.Forms2026
{
    // Forms that 2026 tells apart but has no class of.
    public interface I_1094_C : IId
    {
    }

    public interface I_1095_C : IId
    {
    }

    public interface I_1099_G : IId
    {
    }
}
