/*
 * Stand-in for the native Galnelio.LizenzKey.dll of part 007 (export isValid), whose offline key
 * check is not available. It checks no key: every licence key is "not valid".
 */
int isValid(const char *p_Key, const char *p_Seriennummer, const char *p_ProcessorId,
            const char *p_BaseBoardSerialNumber, const char *p_VolumeSerialNumber)
{
    return 0;
}
