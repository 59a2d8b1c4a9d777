/* Stands in for the Windows oleaut32.dll SAFEARRAY descriptor calls (041 MArrayRef): a descriptor
   is the SAFEARRAY header (cDims, fFeatures, cbElements, cLocks, pvData) followed by one bound
   {cElements, lLbound} per dimension, allocated zeroed with cDims set; the caller fills the rest. */
#include <stdint.h>
#include <stdlib.h>

typedef struct { uint32_t cElements; int32_t lLbound; } SAFEARRAYBOUND;
typedef struct {
  uint16_t cDims;
  uint16_t fFeatures;
  uint32_t cbElements;
  uint32_t cLocks;
  void *pvData;
  SAFEARRAYBOUND rgsabound[1];
} SAFEARRAY;

#define S_OK 0
#define E_INVALIDARG ((int32_t)0x80070057)
#define E_OUTOFMEMORY ((int32_t)0x8007000E)

int32_t SafeArrayAllocDescriptor(uint32_t cDims, SAFEARRAY **ppsaOut)
{
  if (cDims == 0 || cDims > 65535 || ppsaOut == NULL)
    return E_INVALIDARG;
  *ppsaOut = calloc(1, sizeof(SAFEARRAY) + (cDims - 1) * sizeof(SAFEARRAYBOUND));
  if (*ppsaOut == NULL)
    return E_OUTOFMEMORY;
  (*ppsaOut)->cDims = (uint16_t)cDims;
  return S_OK;
}

int32_t SafeArrayDestroyDescriptor(SAFEARRAY *psa)
{
  free(psa);
  return S_OK;
}
