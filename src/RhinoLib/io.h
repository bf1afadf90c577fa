/* Digital pins by number: 0 to 7 are PA0 to PA7. */
void PINMODE(unsigned char pin, unsigned char output);
void DIGITALWRITE(unsigned char pin, unsigned char value);
unsigned char DIGITALREAD(unsigned char pin);
