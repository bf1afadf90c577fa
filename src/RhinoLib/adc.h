/* ADC channels 0 to 7 on PA0 to PA7, measured against the AREF pin. */
void ADCINIT(void);
unsigned int GETADC(unsigned char ch);
