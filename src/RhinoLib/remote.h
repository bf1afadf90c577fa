/* RC5 infrared receiver on PD2 (its output is low while it sees the carrier). */
unsigned char GETRC5(void);
