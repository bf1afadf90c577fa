/* Sharp infrared range finders on ADC channels 0 to 7 (PA0 to PA7); ranges in cm, 0 when out of range. */
unsigned int GETRANGE_GP2D120(unsigned char ch);
unsigned int GETRANGE_GP2D12(unsigned char ch);
unsigned int GETRANGE_GP2Y0A02YK0F(unsigned char ch);
